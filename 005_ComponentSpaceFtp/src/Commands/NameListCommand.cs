using System;
using System.Text;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Name List command encapsulates an FTP NLST command.
	/// </summary>
	public class NameListCommand : FtpCommand
	{
		private string pathName;

		/// <summary>
		/// Constructor.
		/// </summary>
		public NameListCommand() : base(nameListCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public NameListCommand(string command) : base(nameListCommandType)
		{
			// The path is optional, so a bare "NLST" stores the empty string.
			pathName = ParseOptionalParameters(command);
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
			StringBuilder stringBuilder = new StringBuilder();
			stringBuilder.Append(base.ToString());

			// The separator is written only for a non-empty path.
			if (pathName != null && pathName.Length > 0)
			{
				stringBuilder.Append(" ");
				stringBuilder.Append(pathName);
			}

			stringBuilder.Append(lineTerminator);

			return stringBuilder.ToString();
		}
	}
}
