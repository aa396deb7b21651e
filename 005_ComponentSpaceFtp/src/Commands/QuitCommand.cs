namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Quit command encapsultes an FTP QUIT command.
	/// </summary>
	public class QuitCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public QuitCommand() : base(quitCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public QuitCommand(string command) : base(quitCommandType){}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is always "QUIT" plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
