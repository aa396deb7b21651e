namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// The SOCKS5 connect command.
	/// </summary>
	internal class Socks5ConnectCommand : Socks5Command
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="Socks5ConnectCommand"/> class.
		/// </summary>
		public Socks5ConnectCommand() : base(CommandCode.Connect)
		{
		}
	}
}
