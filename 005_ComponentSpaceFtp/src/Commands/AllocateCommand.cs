using System;
using System.Text;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Allocate command encapsultes an FTP ALLO command.
	/// </summary>
	public class AllocateCommand : FtpCommand
	{
		private long bytesToReserve;

		/// <summary>
		/// Constructor.
		/// </summary>
		public AllocateCommand() : base(allocateCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public AllocateCommand(string command) : base(allocateCommandType)
		{
			string parameters = ParseParameters(command);

			try
			{
				// The whole parameter text must parse as a long, so "ALLO 512 R 128" throws, and
				// so does a value outside the long range.
				bytesToReserve = long.Parse(parameters);
			}
			catch (Exception exception)
			{
				string message = "The allocate command syntax is invalid - " + command;

				Ftp.Trace(message);

				throw new FtpException(message, exception);
			}
		}

		/// <summary>
		/// Get or set the number of bytes to reserve.
		/// </summary>
		public long BytesToReserve
		{
			get
			{
				return bytesToReserve;
			}
			set
			{
				bytesToReserve = value;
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
			stringBuilder.Append(" ");
			// A command built in code without setting a size sends 0.
			stringBuilder.Append(bytesToReserve.ToString());
			stringBuilder.Append(lineTerminator);

			return stringBuilder.ToString();
		}
	}
}
