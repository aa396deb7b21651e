using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Site command encapsulates an FTP SITE command.
	/// </summary>
	public class SiteCommand : FtpCommand
	{
		private string arguments;
		
		/// <summary>
		/// Constructor.
		/// </summary>
		public SiteCommand() : base(siteCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public SiteCommand(string command) : base(siteCommandType)
		{
			// All text after "SITE " is kept as one argument string; a missing argument throws
			// FtpException.
			arguments = ParseParameters(command);
		}

		/// <summary>
		/// Get or set the arguments.
		/// </summary>
		public string Arguments
		{
			get
			{
				return arguments;
			}
			set
			{
				arguments = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			// A null argument still writes the separating space.
			return base.ToString() + " " + arguments + lineTerminator;
		}
	}
}
