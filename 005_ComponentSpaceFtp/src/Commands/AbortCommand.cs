namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Abort command encapsulates a FTP ABOR command.
	/// </summary>
	public class AbortCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public AbortCommand() : base(abortCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public AbortCommand(string command) : base(abortCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// The string constructor ignores any parameters in the text, so the output is always
			// the type plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
