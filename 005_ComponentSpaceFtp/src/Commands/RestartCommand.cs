using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Restart command encapsulates an FTP REST command.
	/// </summary>
	public class RestartCommand : FtpCommand
	{
		private long marker;

		/// <summary>
		/// Default constructor.
		/// </summary>
		public RestartCommand() : base(restartCommandType) {}

		/// <summary>
		/// Constructor that parses the string to extract the parameters.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public RestartCommand(string command) : base(restartCommandType) 
		{
			try
			{
				// A missing marker and a marker that is not a long both end up here; the full
				// exception text is included in the message.
				this.marker = long.Parse(ParseParameters(command));
			}
			catch (Exception exception)
			{
				string message = "The restart marker is invalid - " + command + " - " + exception.ToString();

				Ftp.Trace(message);

				throw new FtpException(message, exception);
			}
		}

		/// <summary>
		/// Get or set the restart marker.
		/// </summary>
		public long Marker
		{
			get
			{
				return marker;
			}
			set
			{
				marker = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			// A command built in code without setting a marker sends "REST 0".
			return base.ToString() + " " + marker.ToString() + lineTerminator;
		}
	}
}
