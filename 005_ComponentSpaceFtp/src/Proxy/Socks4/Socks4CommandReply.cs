using System.IO;
using System.Net;

namespace ComponentSpace.Ftp.Proxy.Socks4
{
	/// <summary>
	/// The SOCKS4 command reply.
	/// </summary>
	internal class Socks4CommandReply
	{
		/// <summary>
		/// Two bytes cover the version and reply code; the address and port are optional.
		/// </summary>
		private const int	minimumReplyLength				= 2;		/// The minimum length of the reply.

		private byte versionNumber;
		private ReplyCode replyCode;
		private string destinationAddress;
		private int destinationPort;

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks4CommandReply"/> class.
		/// </summary>
		/// <param name="bytes">The reply bytes.</param>
		/// <param name="index">The start index within the bytes.</param>
		/// <param name="count">The number of bytes to be read starting at index.</param>
		public Socks4CommandReply(byte[] bytes, int index, int count)
		{
			if (count < minimumReplyLength)
			{
				string message = "The command reply is too short.";
				throw new ProxyException(message);
			}

			using (BinaryReader binaryReader = new System.IO.BinaryReader(new System.IO.MemoryStream(bytes, index, count)))
			{
				versionNumber = binaryReader.ReadByte();
				replyCode = (ReplyCode)binaryReader.ReadByte();
				// Any length above two is taken to hold the full port and address; ReadBytes
				// returns fewer bytes at the end of the stream, and IPAddress then throws on a
				// short array.
				if (count > minimumReplyLength)
				{
					// Port comes before the address in a SOCKS4 reply, the opposite of SOCKS5.
					destinationPort = BigEndian.ReadUshort(binaryReader);
					IPAddress ipAddress = new System.Net.IPAddress(binaryReader.ReadBytes(4));
					destinationAddress = ipAddress.ToString();
				}
				else
				{
					destinationPort = 0;
					destinationAddress = null;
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
		/// Gets the destination address.
		/// </summary>
		/// <value>The destination address.</value>
		public string DestinationAddress
		{
			get { return destinationAddress; }
		}

		/// <summary>
		/// Gets the destination port.
		/// </summary>
		/// <value>The destination port.</value>
		public int DestinationPort
		{
			get { return destinationPort; }
		}
	}
}
