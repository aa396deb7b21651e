using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Mode command encapsulates an FTP MODE command.
	/// </summary>
	public class ModeCommand : FtpCommand
	{
		const char streamTransferMode		= 'S';
		const char blockTransferMode		= 'B';
		const char compressedTransferMode	= 'C';
		
		/// <summary>
		/// Stream mode is used until it is set or parsed.
		/// </summary>
		private char transferMode = streamTransferMode;

		/// <summary>
		/// Constructor.
		/// </summary>
		public ModeCommand() : base(modeCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public ModeCommand(string command) : base(modeCommandType)
		{
			// Only the first character of the parameter is kept, so "MODE Stream" stores 'S'. The
			// value is not checked against the three known codes.
			transferMode = ParseParameters(command)[0];
		}

		/// <summary>
		/// Get or set the transfer mode.
		/// </summary>
		public char TransferMode
		{
			get
			{
				return transferMode;
			}
			set
			{
				transferMode = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			return base.ToString() + " " + transferMode + lineTerminator;
		}
	}
}
