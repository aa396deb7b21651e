using System.IO;

namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// The SOCKS5 method reply.
	/// </summary>
	internal class Socks5MethodReply
	{
		/// <summary>
		/// Exactly two bytes are read, version and chosen method; any extra bytes are ignored.
		/// </summary>
		private const int	fixedLength				= 2;		/// The fixed length of the reply.

		private byte versionNumber;
		private MethodType methodType;

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks5MethodReply"/> class.
		/// </summary>
		/// <param name="bytes">The reply bytes.</param>
		/// <param name="index">The start index within the bytes.</param>
		/// <param name="count">The number of bytes to be read starting at index.</param>
		public Socks5MethodReply(byte[] bytes, int index, int count)
		{
			if (count < fixedLength)
			{
				string message = "The method reply is too short.";
				Proxy.Trace(message);
				throw new ProxyException(message);
			}

			using (BinaryReader binaryReader = new BinaryReader(new System.IO.MemoryStream(bytes, index, count)))
			{
				versionNumber = binaryReader.ReadByte();
				methodType = (MethodType)binaryReader.ReadByte();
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
		/// Gets the method type.
		/// </summary>
		/// <value>The method type.</value>
		public MethodType MethodType
		{
			get { return methodType; }
		}
	}
}
