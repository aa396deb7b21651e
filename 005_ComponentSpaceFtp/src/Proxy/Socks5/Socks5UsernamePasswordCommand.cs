using System;

namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// The SOCKS5 username/password authentication command.
	/// </summary>
	internal class Socks5UsernamePasswordCommand
	{
		/// <summary>
		/// This is the version of the username/password sub-negotiation, not the SOCKS version 5.
		/// </summary>
		private const byte authenticationVersionNumber = 0x01; // 1

		private byte versionNumber;
		private	string userName;
		private	string password;

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks5UsernamePasswordCommand"/> class.
		/// </summary>
		/// <param name="userName">The user name.</param>
		/// <param name="password">The password.</param>
		public Socks5UsernamePasswordCommand(string userName, string password)
		{
			versionNumber = authenticationVersionNumber;
			this.userName = userName;
			this.password = password;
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
		/// Gets the user name.
		/// </summary>
		/// <value>The user name.</value>
		public string UserName
		{
			get { return userName; }
		}

		/// <summary>
		/// Gets the password.
		/// </summary>
		/// <value>The password.</value>
		public string Password
		{
			get { return password; }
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

				using (var binaryWriter = new System.IO.BinaryWriter(memoryStream))
				{
					binaryWriter.Write(versionNumber);

					if (userName != null && userName.Length > 0)
					{
						var bytes = System.Text.Encoding.ASCII.GetBytes(userName);
						// Lengths above 255 bytes wrap in the byte cast and make the message
						// inconsistent.
						binaryWriter.Write((byte)bytes.Length);
						binaryWriter.Write(bytes);
					}
					else
						binaryWriter.Write((byte)0);

					if (password != null && password.Length > 0)
					{
						var bytes = System.Text.Encoding.ASCII.GetBytes(password);
						binaryWriter.Write((byte)bytes.Length);
						binaryWriter.Write(bytes);
					}
					else
						binaryWriter.Write((byte)0);
				}

				return memoryStream.ToArray();
			}
			catch (Exception exception)
			{
				string diagnostic = "Failed to convert the SOCK5 username/password command to a byte array.";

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
