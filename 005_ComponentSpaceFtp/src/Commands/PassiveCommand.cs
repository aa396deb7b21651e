namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Passive command encapsulates an FTP PASV command.
	/// </summary>
	public class PassiveCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public PassiveCommand() : base(passiveCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public PassiveCommand(string command) : base(passiveCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is always "PASV" plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
