using System;
using System.Text;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Help command encapsultes an FTP HELP command.
	/// </summary>
	public class HelpCommand : FtpCommand
	{
		private string argument;

		/// <summary>
		/// Constructor.
		/// </summary>
		public HelpCommand() : base(helpCommandType) {}

		/// <summary>
		/// Constructor that parses the string to extract the parameters.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public HelpCommand(string command) : base(helpCommandType)
		{
			// The argument is optional, so a bare "HELP" leaves it as the empty string.
			argument = ParseOptionalParameters(command);
		}

		/// <summary>
		/// Get or set the argument.
		/// </summary>
		public string Argument
		{
			get
			{
				return argument;
			}
			set
			{
				argument = value;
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

			// The space is written only when there is an argument, so a null or empty one yields
			// just "HELP" plus CRLF.
			if (argument != null && argument.Length > 0)
			{
				stringBuilder.Append(" ");
				stringBuilder.Append(argument);
			}

			stringBuilder.Append(lineTerminator);

			return stringBuilder.ToString();
		}
	}
}
