using System;
using System.Collections;

namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// Sets the method command.
	/// </summary>
	internal class Socks5MethodCommand
	{
		private const byte socks5VersionNumber = 0x05; // 5
		private byte versionNumber;
		/// <summary>
		/// Methods are kept in the order added, which is the order offered to the server.
		/// </summary>
		private ArrayList methodTypes			= new ArrayList();

		/// <summary>
		/// Initializes a new instance of the <see cref="Socks5MethodCommand"/> class.
		/// </summary>
		public Socks5MethodCommand()
		{
			versionNumber = socks5VersionNumber;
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
		/// Gets the method types.
		/// </summary>
		/// <value>The method types.</value>
		public System.Collections.IList MethodTypes
		{
			get { return methodTypes; }
		}

		public void AddMethod(MethodType methodType)
		{
			methodTypes.Add(methodType);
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
				
				// Layout is version, method count, then one byte per method.
				using (System.IO.BinaryWriter binaryWriter = new System.IO.BinaryWriter(memoryStream))
				{
					binaryWriter.Write(versionNumber);
					// The count is cast to a byte, so more than 255 methods would wrap; an empty
					// list sends a count of 0.
					binaryWriter.Write((byte)methodTypes.Count);

					foreach (MethodType methodType in methodTypes)
						binaryWriter.Write((byte)methodType);
				}

				return memoryStream.ToArray();
			}
			catch (Exception exception)
			{
				var diagnostic = "Failed to convert the SOCK5 method command to a byte array.";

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
