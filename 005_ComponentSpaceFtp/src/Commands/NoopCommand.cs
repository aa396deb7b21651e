namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The noop command encapsultes an FTP NOOP command.
	/// </summary>
	public class NoopCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public NoopCommand() : base(noopCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public NoopCommand(string command) : base(noopCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is the type plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
