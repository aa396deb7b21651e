namespace ComponentSpace.Ftp.Proxy.Socks4
{
	/// <summary>
	/// The SOCKS4 connect command.
	/// </summary>
	internal class Socks4ConnectCommand : Socks4Command
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="Socks4ConnectCommand"/> class.
		/// </summary>
		public Socks4ConnectCommand() : base(CommandCode.Connect)
		{
		}
	}
}
