namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Store Unique command encapsultes an FTP STOU command.
	/// </summary>
	public class StoreUniqueCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public StoreUniqueCommand() : base(storeUniqueCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public StoreUniqueCommand(string command) : base(storeUniqueCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is always "STOU" plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
