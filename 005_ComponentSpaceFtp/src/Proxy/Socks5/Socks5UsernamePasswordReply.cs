using System.IO;

namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// The SOCKS5 username/password authentication reply.
	/// </summary>
	internal class Socks5UsernamePasswordReply
	{
		/// <summary>
		/// Exactly two bytes are read, version and status; any extra bytes are ignored.
		/// </summary>
		private const int	fixedLength				= 2;		/// The fixed length of the reply.

		private byte versionNumber;
		private AuthenticationStatus authenticationStatus;

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks5UsernamePasswordReply"/> class.
		/// </summary>
		/// <param name="bytes">The response bytes.</param>
		/// <param name="index">The start index within the bytes.</param>
		/// <param name="count">The number of bytes to be read starting at index.</param>
		public Socks5UsernamePasswordReply(byte[] bytes, int index, int count)
		{
			if (count < fixedLength)
			{
				string message = "The username/password reply is too short.";
				Proxy.Trace(message);
				throw new ProxyException(message);
			}
			
			using (BinaryReader binaryReader = new BinaryReader(new System.IO.MemoryStream(bytes, index, count)))
			{
				versionNumber = binaryReader.ReadByte();
				authenticationStatus = (AuthenticationStatus)binaryReader.ReadByte();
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
		/// Gets the authentication status.
		/// </summary>
		/// <value>The authentication status.</value>
		public AuthenticationStatus AuthenticationStatus
		{
			get { return authenticationStatus; }
		}
	}
}
