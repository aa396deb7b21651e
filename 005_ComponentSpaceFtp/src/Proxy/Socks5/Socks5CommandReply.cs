using System.IO;
using System.Net;

namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// The SOCKS5 command reply.
	/// </summary>
	internal class Socks5CommandReply
	{
		/// <summary>
		/// Two bytes cover version and reply code; anything longer is parsed as the full bound
		/// address and port.
		/// </summary>
		private const int minimumReplyLength				= 2;		/// The minimum length of the reply.
		private const int ipv6AddressLength					= 16;		/// The length of an IPv6 address.

		private byte versionNumber;
		private ReplyCode replyCode;
		private AddressType addressType;
		private string serverBoundAddress;
		private int serverBoundPort;

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks5CommandReply"/> class.
		/// </summary>
		/// <param name="bytes">The reply bytes.</param>
		/// <param name="index">The start index within the bytes.</param>
		/// <param name="count">The number of bytes to be read starting at index.</param>
		public Socks5CommandReply(byte[] bytes, int index, int count)
		{
			if (count < minimumReplyLength)
			{
				string message = "The command reply is too short.";
				throw new ProxyException(message);
			}

			using (BinaryReader binaryReader = new BinaryReader(new System.IO.MemoryStream(bytes, index, count)))
			{
				versionNumber = binaryReader.ReadByte();
				replyCode = (ReplyCode)binaryReader.ReadByte();

				// The reserved byte, type, address and port are only read when more than two bytes
				// arrived; a short remainder gives truncated reads or end-of-stream errors.
				if (count > minimumReplyLength)
				{
					// ignore reserved byte
					binaryReader.ReadByte();

					addressType = (AddressType)binaryReader.ReadByte();

					switch (addressType)
					{
						case AddressType.IPv4:
						{
							serverBoundAddress = new IPAddress(binaryReader.ReadBytes(4)).ToString();
							break;
						}

						case AddressType.DomainName:
						{
							// The domain is length-prefixed, so at most 255 ASCII bytes are read.
							byte addressLength = binaryReader.ReadByte();
							byte[] addressBytes = binaryReader.ReadBytes(addressLength);
							serverBoundAddress = new string(System.Text.Encoding.ASCII.GetChars(addressBytes));
							break;
						}

						case AddressType.IPv6:
						{
							byte[] addressBytes = binaryReader.ReadBytes(ipv6AddressLength);
							serverBoundAddress = new IPAddress(addressBytes).ToString();
							break;
						}

						default:
						{
							string message = "The address type is unknown.";
							Proxy.Trace(message);
							throw new ProxyException(message);
						}
					}

					serverBoundPort = BigEndian.ReadUshort(binaryReader);
				}
				else
				{
					// Zero is a cast of 0, not necessarily a defined AddressType, and marks a
					// reply with no bound address.
					addressType = 0;
					serverBoundAddress = null;
					serverBoundPort = 0;
				}
			}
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
		/// Gets the reply code.
		/// </summary>
		/// <value>The reply code.</value>
		public ReplyCode ReplyCode
		{
			get { return replyCode; }
		}

		/// <summary>
		/// Gets the address type.
		/// </summary>
		/// <value>The address type.</value>
		public AddressType AddressType
		{
			get { return addressType; }
		}

		/// <summary>
		/// Gets the server bound address.
		/// </summary>
		/// <value>The server bound address.</value>
		public string ServerBoundAddress
		{
			get { return serverBoundAddress; }
		}

		/// <summary>
		/// Gets the server bound port.
		/// </summary>
		/// <value>The server bound port.</value>
		public int ServerBoundPort
		{
			get { return serverBoundPort; }
		}
	}
}
