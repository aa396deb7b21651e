using System.IO;

namespace ComponentSpace.Ftp.Proxy
{
	internal class BigEndian
	{
		/// <summary>
		/// Writes a Ushort to a BinaryWriter in BigEndian order.
		/// </summary>
		/// <param name="binaryWriter">The BinaryWriter.</param>
		/// <param name="valueToWrite">The Ushort to write.</param>
		public static void Write (BinaryWriter binaryWriter, ushort valueToWrite)
		{
			byte byteValueToWrite;

			unchecked
			{
				byteValueToWrite = (byte) ((valueToWrite >> 8) & 0xFF);
			}

			binaryWriter.Write (byteValueToWrite);

			unchecked
			{
				byteValueToWrite = (byte) (valueToWrite & 0xFF);
			}

			binaryWriter.Write (byteValueToWrite);
		}

		/// <summary>
		/// Writes a uint to a BinaryWriter in BigEndian order.
		/// </summary>
		/// <param name="binaryWriter">The BinaryWriter.</param>
		/// <param name="valueToWrite">The uint to write.</param>
		public static void Write (BinaryWriter binaryWriter, uint valueToWrite)
		{
			byte byteValueToWrite;

			unchecked
			{
				byteValueToWrite = (byte) ((valueToWrite >> 24) & 0xFF);
			}

			binaryWriter.Write (byteValueToWrite);

			unchecked
			{
				byteValueToWrite = (byte) ((valueToWrite >> 16) & 0xFF);
			}

			binaryWriter.Write (byteValueToWrite);

			unchecked
			{
				byteValueToWrite = (byte) ((valueToWrite >> 8) & 0xFF);
			}

			binaryWriter.Write (byteValueToWrite);

			unchecked
			{
				byteValueToWrite = (byte) (valueToWrite & 0xFF);
			}

			binaryWriter.Write (byteValueToWrite);
		}

		/// <summary>
		/// Reads a Ushort from a BinaryReader that was written using Big Endian encoding.
		/// </summary>
		/// <param name="binaryReader">The BinaryReader.</param>
		/// <returns>The Ushort value.</returns>
		public static ushort ReadUshort (BinaryReader binaryReader)
		{
			ushort	returnValue;

			unchecked
			{
				// Shifts the first byte into the high position; for example, 00 15 gives 21.
				returnValue = (ushort) ((binaryReader.ReadByte() << 8) + binaryReader.ReadByte());
			}

			return returnValue;
		}

		/// <summary>
		/// Reads a uint from a BinaryReader that was written using Big Endian encoding.
		/// </summary>
		/// <param name="binaryReader">The BinaryReader.</param>
		/// <returns>The uint value.</returns>
		public static uint ReadUint (BinaryReader binaryReader)
		{
			uint	returnValue;

			unchecked
			{
				returnValue = (uint) ((binaryReader.ReadByte() << 24) + (binaryReader.ReadByte() << 16) +
									(binaryReader.ReadByte() << 8) + binaryReader.ReadByte());
			}

			return returnValue;
		}
	}
}
