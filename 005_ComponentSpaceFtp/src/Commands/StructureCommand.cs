using System;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Structure command encapsulates an FTP STRU command.
	/// </summary>
	public class StructureCommand : FtpCommand
	{
		const char fileStructureCode = 'F';
		const char recordStructureCode = 'R';
		const char pageStructureCode = 'P';
		
		/// <summary>
		/// File structure is used until it is set or parsed.
		/// </summary>
		private char structureCode = fileStructureCode;

		/// <summary>
		/// Constructor.
		/// </summary>
		public StructureCommand() : base(structureCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public StructureCommand(string command) : base(structureCommandType)
		{
			// Only the first character of the parameter is kept, and it is not checked against the
			// three known codes.
			structureCode = ParseParameters(command)[0];
		}

		/// <summary>
		/// Get or set the structure code.
		/// </summary>
		public char StructureCode
		{
			get
			{
				return structureCode;
			}
			set
			{
				structureCode = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			return base.ToString() + " " + structureCode + lineTerminator;
		}
	}
}
