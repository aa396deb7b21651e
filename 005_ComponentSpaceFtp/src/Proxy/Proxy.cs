using System;
using System.Diagnostics;
using System.Text;
using System.Net;
using System.Net.Sockets;

namespace ComponentSpace.Ftp.Proxy
{
	/// <summary>
	/// Provides utility methods.
	/// </summary>
	internal class Proxy
	{
		/// <summary>
		/// Configured by the switch name in the application configuration; when disabled, all
		/// tracing here is skipped.
		/// </summary>
		internal static BooleanSwitch traceSwitch = new BooleanSwitch("ComponentSpace.Ftp.Proxy", "FTP Class Library");

		/// <summary>
		/// Indciates if the trace switch is enabled.
		/// </summary>
		/// <value>True if enabled.</value>
		public static bool TraceEnabled
		{
			get { return traceSwitch.Enabled; }
		}

		/// <summary>
		/// Writes the text to the trace log.
		/// </summary>
		/// <param name="text">The text.</param>
		public static void Trace(string text)
		{
			// Flushing after every line keeps the trace complete if the process stops during a
			// handshake.
			if (!traceSwitch.Enabled)
				return;
			System.Diagnostics.Trace.WriteLine(text);
			System.Diagnostics.Trace.Flush();
		}

		/// <summary>
		/// Writes the bytes as text to the trace log.
		/// </summary>
		/// <param name="text">The text followed by the bytes.</param>
		/// <param name="bytes">The bytes.</param>
		public static void TraceBytes(string text, byte[] bytes)
		{
			TraceBytes(text, bytes, 0, bytes.Length);
		}

		/// <summary>
		/// Writes a range of bytes as text to the trace log.
		/// </summary>
		/// <param name="text">The text followed by the bytes.</param>
		/// <param name="bytes">The bytes.</param>
		/// <param name="index">The start index within the bytes.</param>
		/// <param name="count">The number of bytes to be written starting at <paramref name="index"/>.</param>
		public static void TraceBytes(string text, byte[] bytes, int index, int count)
		{
			if (!traceSwitch.Enabled)
				return;
			StringBuilder hexTrace = new StringBuilder();
			hexTrace.Append(text);
			for (int i = 0; i < count; i++)
			{
				string separator = " ";

				// Starts a new line every 16 bytes, so 20 bytes produce a line of 16 and a line of
				// 4, each byte as two hex digits.
				if (i % 16 == 0)
					separator = Environment.NewLine;

				hexTrace.AppendFormat("{0}{1:x2}", separator, bytes[index+i]);
			}
			hexTrace.Append(Environment.NewLine);
			Trace(hexTrace.ToString());
		}

		/// <summary>
		/// Resolves the server address into an IP address.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <returns>An IP address.</returns>
		public static IPAddress ResolveAddress(string serverAddress)
		{
			IPAddress ipAddress = null;

			try
			{
				// address is an IP address

				ipAddress = IPAddress.Parse(serverAddress);
			}
			catch (FormatException)
			{
				// address is a host name - get the host entry

				IPHostEntry ipHostEntry = Dns.GetHostByName(serverAddress);
				// The first address may be IPv4 or IPv6, depending on the lookup result.
				ipAddress = ipHostEntry.AddressList[0];
			}

			return ipAddress;
		}

		/// <summary>
		/// Resolves the server address into an IP address.
		/// </summary>
		/// <param name="address">The address.</param>
		/// <param name="port">The port.</param>
		/// <returns>An IP endpoint.</returns>
		public static IPEndPoint ResolveAddress(string address, int port)
		{
			return new IPEndPoint(ResolveAddress(address), port);
		}
	}
}
