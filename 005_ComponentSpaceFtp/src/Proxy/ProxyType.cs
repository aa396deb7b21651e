namespace ComponentSpace.Ftp.Proxy
{
	/// <summary>
	/// The type of proxy server.
	/// </summary>
	public enum ProxyType
	{
		/// <summary>
		/// No proxy server.
		/// </summary>
		None	=	0,
		/// <summary>
		/// An HTTP proxy server (CONNECT).
		/// </summary>
		Http	=	1,
		/// <summary>
		/// A SOCKS 4 proxy server.
		/// </summary>
		Socks4	=	2,
		/// <summary>
		/// A SOCKS 4A proxy server, which resolves host names the client cannot.
		/// </summary>
		Socks4A	=	3,
		/// <summary>
		/// A SOCKS 5 proxy server.
		/// </summary>
		Socks5	=	4
	}
}
