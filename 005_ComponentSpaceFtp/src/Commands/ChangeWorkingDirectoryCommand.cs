using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Change Working Directory command encapsultes an FTP CWD command.
	/// </summary>
	public class ChangeWorkingDirectoryCommand : FtpCommand
	{
		private string pathName;

		/// <summary>
		/// Constructor.
		/// </summary>
		public ChangeWorkingDirectoryCommand() : base(changeWorkingDirectoryCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public ChangeWorkingDirectoryCommand(string command) : base(changeWorkingDirectoryCommandType)
		{
			// The path keeps inner spaces; a command with no path throws FtpException.
			pathName = ParseParameters(command);
		}

		/// <summary>
		/// Get or set the path name.
		/// </summary>
		public string PathName
		{
			get
			{
				return pathName;
			}
			set
			{
				pathName = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			// A null path still writes the separating space.
			return base.ToString() + " " + pathName + lineTerminator;
		}
	}
}
