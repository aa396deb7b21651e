using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Append command encapsulates an FTP APPE command.
	/// </summary>
	public class AppendCommand : FtpCommand
	{
		private string pathName;
		
		/// <summary>
		/// Constructor.
		/// </summary>
		public AppendCommand() : base(appendCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public AppendCommand(string command) : base(appendCommandType)
		{
			// The whole rest of the line is kept as the path, spaces included; a missing path
			// throws.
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
