using System;
using System.Net.Sockets;

namespace ComponentSpace.Ftp.Proxy.Socks4
{
	/// <summary>
	/// The SOCKS4 client.
	/// </summary>
	internal class Socks4Client : ProxyClientBase
	{
		/// <summary>
		/// The reply buffer's size; the reply itself is read to its fixed length of replyLength
		/// bytes.
		/// </summary>
		private const int maximumResponseLength		= 1024; // maximum number of bytes to receive
		private const int replyLength				= 8;	// version, code, port and address
		private const int defaultProxyPort			= 1080; // default SOCKS port number
		/// <summary>
		/// Selects the SOCKS4A encoding, where an unresolvable host name is sent to the proxy to
		/// resolve.
		/// </summary>
		private bool isSocks4A						= false;

		// send the SOCKS4 connect command to the proxy server
		private void SendSocksConnectCommand(System.Net.Sockets.TcpClient tcpClient,
			string serverAddress, int serverPort, string userName)
		{
			try
			{
				// create the SOCKS4 COMMAND request

				Socks4ConnectCommand	socksCommand = new Socks4ConnectCommand();

				socksCommand.DestinationAddress		= serverAddress;
				socksCommand.DestinationPort		= serverPort;
				socksCommand.UserName				= userName;
				socksCommand.IsSocks4A				= isSocks4A;

				byte[] bytes = socksCommand.ToByteArray();

				if (Proxy.TraceEnabled)
					Proxy.TraceBytes("Sending:", bytes);

				// send the request

				tcpClient.GetStream().Write(bytes, 0, bytes.Length);
				tcpClient.GetStream().Flush();
			}
			catch (Exception exception)
			{
				string diagnostic = "An error occurred sending the SOCKS 4 connect request.";
				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(diagnostic);
					Proxy.Trace(exception.ToString());
				}
				throw new ProxyException(diagnostic, exception);
			}
		}

		/// <summary>
		/// Reads the proxy reply and throws unless the reply code is RequestGranted, so returning
		/// normally means the tunnel is open.
		/// </summary>
		private void ReceiveSocksConnectReply(System.Net.Sockets.TcpClient tcpClient)
		{
			try
			{
				// receive the SOCKS4 COMMAND reply

				byte[] bytes = new byte[maximumResponseLength];

				int byteCount = Read(tcpClient.GetStream(), bytes, 0, replyLength);

				// Zero bytes means the proxy closed the connection without replying.
				if (byteCount <= 0)
				{
					string message = "No response was received from the proxy server.";
					throw new ProxyException(message);
				}

				if (Proxy.TraceEnabled)
					Proxy.TraceBytes("Received:", bytes, 0, byteCount);

				Socks4CommandReply	socksReply = new Socks4CommandReply(bytes, 0, byteCount);

				if (socksReply.ReplyCode != ReplyCode.RequestGranted)
				{
					string message = "The proxy server returned the error code - " + socksReply.ReplyCode;
					throw new ProxyException(message);
				}
			}
			catch (Exception exception)
			{
				// Every failure, including the ones thrown above, is wrapped again, so callers see
				// one ProxyException whose inner exception holds the cause.
				string diagnostic = "An error occurred receiving the SOCKS 4 reply.";
				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(diagnostic);
					Proxy.Trace(exception.ToString());
				}
				throw new ProxyException(diagnostic, exception);
			}
		}

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks4Client"/> class.
		/// </summary>
		/// <param name="proxyAddress">The proxy address.</param>
		public Socks4Client(string proxyAddress) : this (proxyAddress, defaultProxyPort)
		{
		}

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks4Client"/> class.
		/// </summary>
		/// <param name="proxyAddress">The proxy address.</param>
		/// <param name="proxyPort">The proxy port.</param>
		public Socks4Client(string proxyAddress, int proxyPort) : this (proxyAddress, proxyPort, false)
		{
		}

		/// <summary>
		/// Initialises a new instance of the <see cref="Socks4Client"/> class.
		/// </summary>
		/// <param name="proxyAddress">The proxy address.</param>
		/// <param name="proxyPort">The proxy port.</param>
		/// <param name="isSocks4A">True if SOCKS4A.</param>
		public Socks4Client(string proxyAddress, int proxyPort, bool isSocks4A) : base (proxyAddress, proxyPort)
		{
			this.isSocks4A = isSocks4A;
		}

		/// <summary>
		/// Connects to a server.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort"></param>
		/// <returns>The connected <see cref="TcpClient"/>.</returns>
		public TcpClient Connect(string serverAddress, int serverPort)
		{
			return Connect(serverAddress, serverPort, null);
		}

		/// <summary>
		/// Connects to a server.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort"></param>
		/// <param name="userName">The user name.</param>
		/// <returns>The connected <see cref="TcpClient"/>.</returns>
		public TcpClient Connect(string serverAddress, int serverPort, string userName)
		{
			return Connect(serverAddress, serverPort, userName, null);
		}

		/// <summary>
		/// Connects to a server.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort"></param>
		/// <param name="userName">The user name.</param>
		/// <param name="password">The password.</param>
		/// <returns>The connected <see cref="TcpClient"/>.</returns>
		public override TcpClient Connect(string serverAddress, int serverPort, string userName, string password)
		{
			// Kept outside the try so a half-opened connection can be closed when the handshake
			// fails.
			TcpClient tcpClient = null;

			try
			{
				// The order matters: the connect command can only be sent once the proxy
				// connection exists, and the reply must be read before the stream carries
				// application data.
				tcpClient = base.Connect(serverAddress, serverPort, userName, password);

				// send the SOCKS connect request

				SendSocksConnectCommand(tcpClient, serverAddress, serverPort, userName);

				// receive the response to the SOCKS connect request

				ReceiveSocksConnectReply(tcpClient);

				// return the connected client

				return tcpClient;
			}
			catch (Exception exception)
			{
				// Closes the proxy connection on any failure so no socket is left open; the caller
				// only ever receives a fully negotiated client.
				if (tcpClient != null)
					tcpClient.Close();

				string diagnostic = "An error occurred connecting to the SOCKS 4 proxy server.";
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
