using System;
using System.Text;
using System.Text.RegularExpressions;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Type command encapsulates an FTP TYPE command.
	/// </summary>
	public class TypeCommand : FtpCommand
	{
		// Type codes.
		public const char asciiTypeCode					= 'A';
		public const char ebcdicTypeCode				= 'E';
		public const char imageTypeCode					= 'I';
		public const char localByteTypeCode				= 'L';
		public const char nonprintFormatCode			= 'N';
		public const char telnetFormatCode				= 'T';
		public const char carriageControltFormatCode	= 'C';
		
		/// <summary>
		/// These defaults mean a command built in code sends "TYPE A" until changed.
		/// </summary>
		private char typeCode = asciiTypeCode;
		private char formatCode = nonprintFormatCode;
		/// <summary>
		/// The byte size is read and written only for the local byte type.
		/// </summary>
		private long byteSize;

		/// <summary>
		/// Constructor.
		/// </summary>
		public TypeCommand() : base(typeCommandType) {}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public TypeCommand(string command) : base(typeCommandType)
		{
			string parameters = ParseParameters(command);
			// The first character of the parameters is the type code, so "I" and "Image" both give
			// 'I'.
			typeCode = parameters[0];
			if (typeCode == asciiTypeCode || typeCode == ebcdicTypeCode)
			{
				// For ASCII and EBCDIC, the first character of the second field is the format
				// code: "A T" gives 'T'. With no second field the format stays nonprint.
				Regex re = new Regex(@"(?<=\S+ ).+");
				Match match = re.Match(parameters);

				if (match.Success)
				{
					formatCode = match.Value[0];
				}
			}
			if (typeCode == localByteTypeCode)
			{
				Regex re = new Regex(@"(?<=\S+ ).+");
				Match match = re.Match(parameters);

				// The local byte type requires a second field, as in "L 8"; a bare "L" throws.
				if (!match.Success)
				{
					string message = "The type command syntax is invalid - " + command;

					Ftp.Trace(message);

					throw new FtpException(message);
				}

				try
				{
					// The second field must parse as a long in full; "L 8 x" throws.
					byteSize = long.Parse(match.Value);
				}
				catch (Exception exception)
				{
					string message = "The type command syntax is invalid - " + command + " - " + exception.ToString();

					Ftp.Trace(message);

					throw new FtpException(message, exception);
				}
			}
		}

		/// <summary>
		/// Get or set the type code.
		/// </summary>
		public char TypeCode
		{
			get
			{
				return typeCode;
			}
			set
			{
				typeCode = value;
			}
		}

		/// <summary>
		/// Get or set the format code.
		/// </summary>
		public char FormatCode
		{
			get
			{
				return formatCode;
			}
			set
			{
				formatCode = value;
			}
		}

		/// <summary>
		/// Get or set the byte size.
		/// </summary>
		public long ByteSize
		{
			get
			{
				return byteSize;
			}
			set
			{
				byteSize = value;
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
			stringBuilder.Append(typeCode);
			if (typeCode == asciiTypeCode || typeCode == ebcdicTypeCode)
			{
				// The nonprint format is the default and is left out, so type A with format N is
				// written as "TYPE A".
				if (formatCode != nonprintFormatCode)
				{
					stringBuilder.Append(" ");
					stringBuilder.Append(formatCode);
				}
			}
			// The byte size is always written for the local byte type, including 0 when it was
			// never set.
			if (typeCode == localByteTypeCode)
			{
				stringBuilder.Append(" ");
				stringBuilder.Append(byteSize);
			}
			stringBuilder.Append(lineTerminator);

			return stringBuilder.ToString();
		}
	}
}
