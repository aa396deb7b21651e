using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Account command encapsulates an FTP ACCT command.
	/// </summary>
	public class AccountCommand : FtpCommand
	{
		private string accountInformation;

		/// <summary>
		/// Constructor.
		/// </summary>
		public AccountCommand() : base(accountCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public AccountCommand(string command) : base(accountCommandType)
		{
			// Throws FtpException when the command text has no parameter.
			accountInformation = ParseParameters(command);
		}

		/// <summary>
		/// Get or set the account information.
		/// </summary>
		public string AccountInformation
		{
			get
			{
				return accountInformation;
			}
			set
			{
				accountInformation = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			// A null value still writes the separating space, giving "ACCT " followed by CRLF.
			return base.ToString() + " " + accountInformation + lineTerminator;
		}
	}
}
