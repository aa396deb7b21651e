using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The User Name command encapsultes an FTP USER command.
	/// </summary>
	public class UserNameCommand : FtpCommand
	{
		private string userName;

		/// <summary>
		/// Constructor.
		/// </summary>
		public UserNameCommand() : base(userNameCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public UserNameCommand(string command) : base(userNameCommandType)
		{
			// The user name keeps inner spaces; a missing name throws FtpException.
			userName = ParseParameters(command);
		}

		/// <summary>
		/// Get or set the user name.
		/// </summary>
		public string UserName
		{
			get
			{
				return userName;
			}
			set
			{
				userName = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// A null name still writes the separating space.
			return base.ToString() + " " + userName + lineTerminator;
		}
	}
}
