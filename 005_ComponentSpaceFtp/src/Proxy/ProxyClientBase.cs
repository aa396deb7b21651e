using System;
using System.Net.Sockets;

namespace ComponentSpace.Ftp.Proxy
{
	/// <summary>
	/// Base class for proxy clients.
	/// </summary>
	internal abstract class ProxyClientBase : IProxyClient
	{
		private string				proxyAddress;
		private int					proxyPort;
		/// <summary>
		/// Timeouts are in milliseconds; the defaults of 60000 give 60 seconds each.
		/// </summary>
		private int					sendTimeout = defaultSendTimeout;
		private int					receiveTimeout = defaultReceiveTimeout;

		// Delegate for an asynchronous connect call.
		private delegate TcpClient ConnectCallback(string serverAddress, int serverPort, string userName, string password);

		// Default send and receive timeouts.
		private const int defaultSendTimeout = 60000;
		private const int defaultReceiveTimeout = 60000;

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="proxyAddress">The proxy server address.</param>
		/// <param name="proxyPort">The proxy server port number.</param>
		protected ProxyClientBase(string proxyAddress, int proxyPort)
		{
			this.proxyAddress = proxyAddress;
			this.proxyPort = proxyPort;
		}

		/// <summary>
		/// Send timeout in milliseconds.
		/// </summary>
		public int SendTimeout
		{
			get
			{
				return sendTimeout;
			}
			set
			{
				sendTimeout = value;
			}
		}

		/// <summary>
		/// Receive timeout in milliseconds.
		/// </summary>
		public int ReceiveTimeout
		{
			get
			{
				return receiveTimeout;
			}
			set
			{
				receiveTimeout = value;
			}
		}

		/// <summary>
		/// Connect to the server through the proxy server.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort">The server port number.</param>
		/// <param name="userName">The user name in case authentication is required.</param>
		/// <param name="password">The password in case authentication is required.</param>
		public virtual TcpClient Connect(string serverAddress, int serverPort, string userName, string password)
		{
			TcpClient tcpClient = null;

			try
			{
				// The check skips building the trace strings when tracing is off.
				if (Proxy.TraceEnabled)
				{
					Proxy.Trace("Connecting to: " + serverAddress + ":" + serverPort);
					Proxy.Trace("Send timeout: " + sendTimeout);
					Proxy.Trace("Receive timeout: " + receiveTimeout);
				}

				tcpClient = new TcpClient();
				// Timeouts are applied before connecting, so they cover the proxy exchanges that
				// follow.
				tcpClient.SendTimeout = sendTimeout;
				tcpClient.ReceiveTimeout = receiveTimeout;
				// Linger takes seconds, so the send timeout is divided by 1000: 60000 ms gives 60
				// s, and any value under 1000 gives 0.
				tcpClient.LingerState = new LingerOption(true, sendTimeout / 1000);
				// Turns off send coalescing so short command lines go out at once.
				tcpClient.NoDelay = true;

				// The socket connects to the proxy, not to the target; the server address and the
				// credentials are not used in this method beyond the trace.
				tcpClient.Connect(Proxy.ResolveAddress(proxyAddress, proxyPort));
			}
			catch (Exception exception)
			{
				// The half-built client is closed so a failed connect does not leave a socket
				// open. Every failure, including one from address resolution, is reported as
				// ProxyException.
				if (tcpClient != null)
				{
					tcpClient.Close();
				}

				string message = "An error occurred connecting to the proxy server.";

				throw new ProxyException(message, exception);
			}

			return tcpClient;
		}

		/// <summary>
		/// Reads count bytes, stopping early only at the end of the stream, and returns the number
		/// read. A reply read to its exact length leaves the server's data that follows it in the
		/// same segment, such as an FTP greeting, in the stream.
		/// </summary>
		protected static int Read(System.IO.Stream stream, byte[] buffer, int offset, int count)
		{
			int total = 0;
			int read;

			while (total < count && (read = stream.Read(buffer, offset + total, count - total)) > 0)
				total += read;

			return total;
		}
	}
}
