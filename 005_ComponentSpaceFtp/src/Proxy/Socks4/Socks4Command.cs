using System;

namespace ComponentSpace.Ftp.Proxy.Socks4
{
	/// <summary>
	/// The base class for the SOCKS 4 commands.
	/// </summary>
	internal abstract class Socks4Command
	{
		private const byte socks4VersionNumber		= 0x04; // 4
		/// <summary>
		/// Placeholder destination written when SOCKS4A has to let the proxy resolve the host name;
		/// the real name follows the user name.
		/// </summary>
		private const string inadmissableIpAddress	= "0.0.0.1";

		private byte versionNumber;
		private CommandCode commandCode;
		private string destinationAddress			= null;
		private int destinationPort					= 0;
		private string userName						= null;
		private bool isSocks4A						= false;

		/// <summary>
		/// Returns the four destination address bytes and reports through failedToResolve whether
		/// the placeholder address was used.
		/// </summary>
		private byte[] DestinationAddressToByteArray(out bool failedToResolve)
		{
			failedToResolve = false;
			System.Net.IPAddress ipAddress = null;
			try
			{
				ipAddress = Proxy.ResolveAddress(destinationAddress);
			}
			catch (Exception exception)
			{
				// Plain SOCKS4 needs a resolved address, so the resolution error is rethrown; only
				// SOCKS4A falls back to the placeholder.
				if (!IsSocks4A)
					throw exception;
				ipAddress = System.Net.IPAddress.Parse(inadmissableIpAddress);
				failedToResolve = true;
			}
			// A resolved IPv6 address would give 16 bytes here, which does not fit the 4-byte
			// SOCKS4 address field.
			return ipAddress.GetAddressBytes();
		}

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks4Command"/> class.
		/// </summary>
		/// <param name="commandCode">The command code.</param>
		internal Socks4Command(CommandCode commandCode)
		{
			versionNumber = socks4VersionNumber;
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
		/// Gets or sets the user name.
		/// </summary>
		/// <value>The user name.</value>
		public string UserName
		{
			get { return userName; }
			set { userName = value; }
		}

		/// <summary>
		/// Gets or sets the is socks4A.
		/// </summary>
		/// <value>True if SOCKS4A.</value>
		public bool IsSocks4A
		{
			get { return isSocks4A; }
			set { isSocks4A = value; }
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

					// Explicitly convert from two byte port number to network ordered bytes.

					BigEndian.Write(binaryWriter, (ushort)destinationPort);

					bool failedToResolve;

					byte[] addressBytes = DestinationAddressToByteArray(out failedToResolve);

					binaryWriter.Write(addressBytes);

					// A null user name writes nothing, so the field becomes just the terminating
					// zero.
					if (userName != null)
					{
						var bytes = System.Text.Encoding.ASCII.GetBytes(userName);
						binaryWriter.Write(bytes);
					}

					// Terminates the user name field; it is always written, even when there is no
					// user name.
					binaryWriter.Write((byte)0);

					if (isSocks4A)
					{
						// The host name is appended only when the placeholder address went out, so
						// that the proxy knows to resolve it.
						if (failedToResolve)
						{
							var bytes = System.Text.Encoding.ASCII.GetBytes(destinationAddress);
							binaryWriter.Write(bytes);
							binaryWriter.Write((byte)0);
						}
					}
				}

				return memoryStream.ToArray();
			}
			catch (Exception exception)
			{
				string diagnostic = "Failed to convert the SOCK4 command to a byte array.";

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
