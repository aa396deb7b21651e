using System;

namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// The base class for the SOCKS 5 commands.
	/// </summary>
	internal abstract class Socks5Command
	{
		private const byte socks5VersionNumber		= 0x05; // 5

		private byte versionNumber;
		private CommandCode commandCode;
		private AddressType addressType;
		private string destinationAddress;
		private int destinationPort;

		private byte[] DestinationAddressToByteArray()
		{
			// Encodes the address according to addressType, which defaults to IPv4, so a host name
			// is resolved locally unless DomainName is chosen.
			switch (addressType)
			{
				case AddressType.IPv4:
				{
					// The client chooses this type for a literal IPv4 address only.
					return Proxy.ResolveAddress(destinationAddress).GetAddressBytes();
				}

				case AddressType.DomainName:
				{
					// The domain form is a length byte followed by the ASCII name, for example
					// "ftp.a" becomes 05 then five bytes.
					var bytes = new System.IO.MemoryStream(destinationAddress.Length+1);
					byte[] addressBytes = System.Text.Encoding.ASCII.GetBytes(destinationAddress);

					// Names longer than 255 bytes have their length truncated by the byte cast,
					// and the length no longer matches the bytes that follow.
					bytes.WriteByte((byte)addressBytes.Length);
					bytes.Write(addressBytes, 0, addressBytes.Length);

					return bytes.ToArray();
				}

				case AddressType.IPv6:
				{
					// IPv6 must be a literal; it is parsed, not resolved.
					return System.Net.IPAddress.Parse(destinationAddress).GetAddressBytes();
				}

				default:
				{
					string message = "The address type is unknown.";
					Proxy.Trace(message);
					throw new ProxyException(message);
				}
			}
		}

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks5Command"/> class.
		/// </summary>
		/// <param name="commandCode">The command code.</param>
		internal Socks5Command(CommandCode commandCode)
		{
			versionNumber = socks5VersionNumber;
			addressType = AddressType.IPv4;
			this.commandCode = commandCode;
		}

		/// <summary>
		/// Gets the version number.
		/// </summary>
		/// <value>The versoin number.</value>
		public byte VersionNumber
		{
			get { return versionNumber; }
		}

		/// <summary>
		/// Gets the command code.
		/// </summary>
		/// <value>The command code.</value>
		public CommandCode CommandCode
		{
			get { return commandCode; }
		}

		/// <summary>
		/// Gets or sets the address type.
		/// </summary>
		/// <value>The address type.</value>
		public AddressType AddressType
		{
			get { return addressType; }
			set { addressType = value; }
		}

		/// <summary>
		/// Gets or sets the destination address.
		/// </summary>
		/// <value>The destination address.</value>
		public string DestinationAddress
		{
			get { return destinationAddress; }
			set { destinationAddress = value; }
		}

		/// <summary>
		/// Gets or sets the destination port.
		/// </summary>
		/// <value>The destination port.</value>
		public int DestinationPort
		{
			get { return destinationPort; }
			set { destinationPort = value; }
		}

		/// <summary>
		/// Converts the command to a byte array.
		/// </summary>
		/// <returns>The byte array.</returns>
		public byte[] ToByteArray()
		{
			try
			{
				System.IO.MemoryStream memoryStream = new System.IO.MemoryStream();
				
				using (System.IO.BinaryWriter binaryWriter = new System.IO.BinaryWriter(memoryStream))
				{
					binaryWriter.Write(versionNumber);
					binaryWriter.Write((byte)commandCode);
					binaryWriter.Write((byte)0);
					binaryWriter.Write((byte)addressType);

					byte[] addressBytes = DestinationAddressToByteArray();

					binaryWriter.Write(addressBytes);

					// Explicitly convert from two byte port number to network ordered bytes.

					BigEndian.Write(binaryWriter, (ushort)destinationPort);

				}

				return memoryStream.ToArray();
			}
			catch (Exception exception)
			{
				var diagnostic = "Failed to convert the SOCK5 command to a byte array.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(diagnostic);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(diagnostic, exception);
			}
		}
	}
}
