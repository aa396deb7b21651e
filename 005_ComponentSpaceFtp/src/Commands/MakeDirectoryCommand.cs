using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Make Directory command encapsultes an FTP MKD command.
	/// </summary>
	public class MakeDirectoryCommand : FtpCommand
	{
		private string pathName;

		/// <summary>
		/// Constructor.
		/// </summary>
		public MakeDirectoryCommand() : base(makeDirectoryCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public MakeDirectoryCommand(string command) : base(makeDirectoryCommandType)
		{
			// The path keeps inner spaces; a missing path throws FtpException.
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
