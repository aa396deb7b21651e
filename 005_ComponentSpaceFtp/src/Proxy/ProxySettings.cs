namespace ComponentSpace.Ftp.Proxy
{
	/// <summary>
	/// The proxy settings.
	/// </summary>
	public class ProxySettings
	{
		/// <summary>
		/// Defaults to None, for which the factory throws, so a type must be set before a client is
		/// created.
		/// </summary>
		private ProxyType proxyType				= ProxyType.None;
		private string proxyAddress				= null;
		/// <summary>
		/// Zero is not replaced here; the SOCKS4 default port 1080 only applies through the
		/// one-argument Socks4Client constructor.
		/// </summary>
		private int proxyPort					= 0;
		private string userName					= null;
		private string password					= null;

		/// <summary>
		/// Gets or sets the type of the proxy.
		/// </summary>
		/// <value>The type of the proxy.</value>
		public ProxyType ProxyType
		{
			get { return proxyType; }
			set { proxyType = value; }
		}

		/// <summary>
		/// Gets or sets the proxy address.
		/// </summary>
		/// <value>The proxy address.</value>
		public string ProxyAddress
		{
			get { return proxyAddress; }
			set { proxyAddress = value; }
		}

		/// <summary>
		/// Gets or sets the proxy port.
		/// </summary>
		/// <value>The proxy port.</value>
		public int ProxyPort
		{
			get { return proxyPort; }
			set { proxyPort = value; }
		}

		/// <summary>
		/// Gets or sets the user name.
		/// </summary>
		/// <value>The user name.</value>
		public string UserName
		{
			get { return userName; }
			set { userName = value; }
		}

		/// <summary>
		/// Gets or sets the password.
		/// </summary>
		/// <value>The password.</value>
		public string Password
		{
			get { return password; }
			set { password = value; }
		}
	}
}
