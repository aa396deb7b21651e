namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Print Working Directory command encapsulates an FTP PWD command.
	/// </summary>
	public class PrintWorkingDirectoryCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public PrintWorkingDirectoryCommand() : base(printWorkingDirectoryCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public PrintWorkingDirectoryCommand(string command) : base(printWorkingDirectoryCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is always "PWD" plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
