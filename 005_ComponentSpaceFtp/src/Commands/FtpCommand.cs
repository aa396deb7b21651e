/*
 * Holds the command codes and the shared parsing used by the FTP command classes, which turn a
 * text line into a verb, its parameters, or a PORT-style host and port. A subclass passes its code
 * to the constructor, which stores it for CommandType and ToString. ToString here returns only the
 * bare code, and subclasses append a space, their parameters and the CRLF terminator. Each parse
 * failure is traced and then thrown as an FtpException. ToTraceString defaults to ToString so that
 * a subclass can mask values before they are traced.
 */
using System;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using ComponentSpace.Ftp;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// Encapsultes a FTP command.
	/// </summary>
	public abstract class FtpCommand
	{
		// Command type codes.
		internal const string abortCommandType				= "ABOR";
		internal const string accountCommandType			= "ACCT";
		internal const string allocateCommandType			= "ALLO";
		internal const string appendCommandType				= "APPE";
		internal const string changeToParentDirectoryCommandType	= "CDUP";
		internal const string changeWorkingDirectoryCommandType		= "CWD";
		internal const string deleteCommandType				= "DELE";
		internal const string helpCommandType				= "HELP";
		internal const string listCommandType				= "LIST";
		internal const string makeDirectoryCommandType		= "MKD";
		internal const string modeCommandType				= "MODE";
		internal const string nameListCommandType			= "NLST";
		internal const string noopCommandType				= "NOOP";
		internal const string passiveCommandType			= "PASV";
		internal const string passwordCommandType			= "PASS";
		internal const string portCommandType				= "PORT";
		internal const string printWorkingDirectoryCommandType		= "PWD";
		internal const string quitCommandType				= "QUIT";
		internal const string reinitializeCommandType		= "REIN";
		internal const string removeDirectoryCommandType	= "RMD";
		internal const string renameFromCommandType			= "RNFR";
		internal const string renameToCommandType			= "RNTO";
		internal const string restartCommandType			= "REST";
		internal const string retrieveCommandType			= "RETR";
		internal const string siteCommandType				= "SITE";
		internal const string statusCommandType				= "STAT";
		internal const string storeCommandType				= "STOR";
		internal const string storeUniqueCommandType		= "STOU";
		internal const string structureCommandType			= "STRU";
		internal const string structureMountCommandType		= "SMNT";
		internal const string systemCommandType				= "SYST";
		internal const string typeCommandType				= "TYPE";
		internal const string userNameCommandType			= "USER";
		internal const string fileModificationTimeCommandType = "MDTM";

		// Other constants.
		internal const string lineTerminator				= "\r\n";
		/// <summary>
		/// A PORT argument has four comma-separated decimal fields for the IPv4 address and two
		/// more for the port, as in "192,168,0,1,4,1".
		/// </summary>
		private const int hostAddressByteCount				= 4;
		private const int portNumberByteCount				= 2;

		// Internal data members.
		string commandType;

		// Parse the command type from the command.
		internal static string ParseCommandType(string command)
		{
			// The first run of non-whitespace is taken as the verb, so leading spaces are skipped:
			// "  NOOP" gives "NOOP".
			Regex re = new Regex(@"\S+");
			Match match = re.Match(command);

			if (!match.Success)
			{
				string message = "The command string, " + command + ", doesn't contain a command type.";

				Ftp.Trace(message);

				throw new FtpException(message);
			}

			return match.Value;
		}

		// Parse the optional parameters of a command.
		internal static string ParseOptionalParameters(string command)
		{
			// The lookbehind needs a non-space run followed by one space, so "CWD /a b" gives "/a
			// b", while "NOOP" or "NOOP " fails to match and yields an empty Value.
			Regex re = new Regex(@"(?<=\S+ ).+");
			Match match = re.Match(command);

			// The match value will be an empty string if no parameters.
			return match.Value;
		}

		// Parse the required parameters of a command.
		internal static string ParseParameters(string command)
		{
			string parameters = ParseOptionalParameters(command);

			// A failed match returns an empty Value, so an empty string is the only signal here
			// that the parameter is absent.
			if (parameters.Length == 0)
			{
				string message = "The command string, " + command + ", doesn't contain a required parameter.";

				Ftp.Trace(message);

				throw new FtpException(message);
			}

			return parameters;
		}

		// Parse the host port from the command parameters.
		internal static IPEndPoint ParseHostPort(string parameters)
		{
			StringBuilder stringBuilder = new StringBuilder();
			Regex re = new Regex(@"\d+");
			Match match = null;

			for (int index = 0; index < hostAddressByteCount; index++)
			{
				if (index == 0)
				{
					match = re.Match(parameters);
				}
				else
				{
					match = match.NextMatch();
				}
				
				if (!match.Success)
				{
					string message = "The port command syntax is invalid - " + parameters;

					Ftp.Trace(message);

					throw new FtpException(message);
				}
				if (index > 0)
				{
					stringBuilder.Append(".");
				}
				stringBuilder.Append(match.Value);
			}

			IPAddress hostAddress = null;

			try
			{
				// IPAddress.Parse throws FormatException for input such as a field of 300, and
				// that exception is rethrown as an FtpException.
				hostAddress = IPAddress.Parse(stringBuilder.ToString());
			}
			catch (FormatException formatException)
			{
				Ftp.Trace(formatException.Message);

				throw new FtpException(formatException.Message, formatException);
			}

			int portNumber = 0;

			// This loop continues from the fourth match, so the next two digit runs are read as
			// the port's high byte and then its low byte.
			for (int index = 0; index < portNumberByteCount; index++)
			{
				match = match.NextMatch();

				if (!match.Success)
				{
					string message = "The port command syntax is invalid - " + parameters;

					Ftp.Trace(message);

					throw new FtpException(message);
				}

				try
				{
					// Each field shifts the running total left by 8 bits. For "4,1" this gives
					// (0<<8)+4=4, then (4<<8)+1=1025.
					portNumber = (portNumber << 8) + int.Parse(match.Value);
				}
				catch (Exception exception)
				{
					string message = "The port command syntax is invalid - " + parameters;

					Ftp.Trace(message);

					throw new FtpException(message, exception);
				}
			}

			return new IPEndPoint(hostAddress, portNumber);
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="commandType">The command type.</param>
		public FtpCommand(string commandType)
		{
			Ftp.ShowNagDialog();

			this.commandType = commandType;
		}

		/// <summary>
		/// Get the command type.
		/// </summary>
		public string CommandType
		{
			get
			{
				return commandType;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override string ToString()
		{
			// This returns only the verb with no CRLF, so the subclasses' overrides are what
			// produce a complete line for sending.
			return commandType;
		}

		/// <summary>
		/// Convert the command to a trace representation in which any passwords are not shown.
		/// </summary>
		/// <returns>The string value.</returns>
		public virtual string ToTraceString()
		{
			// A subclass that holds a secret overrides this method; PasswordCommand, for example,
			// replaces each character of the password with an asterisk.
			return ToString();
		}
	}
}
