namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Reinitialize command encapsultes an FTP REIN command.
	/// </summary>
	public class ReinitializeCommand : FtpCommand
	{
		/// <summary>
		/// Constructor.
		/// </summary>
		public ReinitializeCommand() : base (reinitializeCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public ReinitializeCommand(string command) : base (reinitializeCommandType) {}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// Any text after the type is ignored; the output is always "REIN" plus CRLF.
			return base.ToString() + lineTerminator;
		}
	}
}
