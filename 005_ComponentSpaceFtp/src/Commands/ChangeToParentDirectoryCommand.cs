namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Change To Parent Directory command encapsultes an FTP CDUP command.
	/// </summary>
	public class ChangeToParentDirectoryCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public ChangeToParentDirectoryCommand() : base(changeToParentDirectoryCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public ChangeToParentDirectoryCommand(string command) : base(changeToParentDirectoryCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is always "CDUP" plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
