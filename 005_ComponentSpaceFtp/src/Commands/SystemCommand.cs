namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The System command encapsultes an FTP SYST command.
	/// </summary>
	public class SystemCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public SystemCommand() : base(systemCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public SystemCommand(string command) : base(systemCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is always "SYST" plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
