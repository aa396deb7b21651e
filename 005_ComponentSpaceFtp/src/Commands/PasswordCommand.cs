using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Password command encapsulates an FTP PASS command.
	/// </summary>
	public class PasswordCommand : FtpCommand
	{
		private string password;

		/// <summary>
		/// Default constructor.
		/// </summary>
		public PasswordCommand() : base(passwordCommandType) {}

		/// <summary>
		/// Constructor that parses the string to extract the parameters.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public PasswordCommand(string command) : base(passwordCommandType)
		{
			// The password keeps inner spaces; a missing password throws FtpException.
			password = ParseParameters(command);
		}

		/// <summary>
		/// Get or set the password.
		/// </summary>
		public string Password
		{
			get
			{
				return password;
			}
			set
			{
				password = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			// The password is sent in clear text; use ToTraceString for logging.
			return base.ToString() + " " + password + lineTerminator;
		}

		/// <summary>
		/// Convert the command to a trace representation in which any passwords are not shown.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToTraceString()
		{
			string padChars = null;

			// A null or empty password leaves nothing after the space.
			if (password != null && password.Length > 0)
			{
				// There is one '*' per character, so "secret" traces as "PASS ******" and the
				// password length is still visible.
				padChars = string.Empty.PadLeft(password.Length, '*');
			}
			
			return base.ToString() + " " + padChars + lineTerminator;
		}
	}
}
