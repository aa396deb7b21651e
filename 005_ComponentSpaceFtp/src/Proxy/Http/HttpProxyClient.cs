namespace ComponentSpace.Ftp.Proxy.Http
{
	using System;
	using System.IO;
	using System.Net.Sockets;
	using System.Text;

	/// <summary>
	/// HTTP proxy client.
	/// </summary>
	internal class HttpProxyClient : ProxyClientBase
	{
		#region Private Constants

		/// <summary>
		/// Used by the constructor that takes only an address.
		/// </summary>
		private const int defaultProxyPort = 80; // Default HTTP proxy port
		
		#endregion

		#region Private Methods

		/// <summary>
		/// Sends an HTTP connect request to the target server.
		/// </summary>
		/// <param name="tcpClient">The proxy TCP client.</param>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort">The server port.</param>
		private void SendHttpConnect(TcpClient tcpClient, string serverAddress, int serverPort)
		{
			try
			{
				// Send an HTTP connect request.
				StreamWriter writer = new StreamWriter(tcpClient.GetStream());

				// Send a connect request to the target server. A host name is sent for the proxy
				// to resolve.
				System.Net.IPAddress ipAddress;
				string serverHostAndPort = System.Net.IPAddress.TryParse(serverAddress, out ipAddress) ?
					new System.Net.IPEndPoint(ipAddress, serverPort).ToString() : serverAddress + ":" + serverPort;

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace("Sending connect request to HTTP proxy: " + serverHostAndPort);
				}

				StringBuilder request = new StringBuilder();
			
				request.AppendFormat("CONNECT {0} HTTP/1.0", serverHostAndPort);

				writer.WriteLine(request.ToString());

				request = new StringBuilder();
				request.AppendFormat("HOST {0}", serverHostAndPort);
				writer.WriteLine(request.ToString());

				// The empty line ends the request headers; the proxy does not act on CONNECT until
				// it sees it.
				writer.WriteLine();

				// StreamWriter buffers its output, so without this flush the request may never
				// reach the proxy and the reply read below would wait indefinitely.
				writer.Flush();
			}
			catch (Exception exception)
			{
				string message = "An error occurred sending the HTTP connect request.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}

		/// <summary>
		/// Receives an HTTP connect reply from the proxy.
		/// </summary>
		/// <param name="tcpClient">The proxy TCP client.</param>
		private void ReceiveHttpConnectReply(TcpClient tcpClient)
		{
			try
			{
				// Read the HTTP reply.
				Stream reader = tcpClient.GetStream();

				// The HTTP reply should have the following format:
				// HTTP/1.1 200 Connection established <CR><LF>
				// <CR><LF>

				string response = ReadLine(reader);

				// ReadLine returns null when the stream ends before any line arrives.
				if (response == null)
				{
					string message = "No response was received from the proxy server.";
					Proxy.Trace(message);
					throw new ProxyException(message);	
				}

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace("Received: " + response);
				}

				if (!response.StartsWith("HTTP"))
				{
					string message = "The response format is unexpected.";
					Proxy.Trace(message);
					throw new ProxyException(message);	
				}

				// Check the error code.
				string[] responseParts = response.Split(' ');

				if (responseParts.Length < 2)
				{
					string message = "The response format is unexpected.";
					Proxy.Trace(message);
					throw new ProxyException(message);	
				}

				// Any 2xx status counts as success. For example, "HTTP/1.1 200 Connection
				// established" splits into parts whose second element is "200".
				if (!responseParts[1].StartsWith("2"))
				{
					string message = "An HTTP error response code of " + responseParts[1] + " was returned by the proxy server.";
					Proxy.Trace(message);
					throw new ProxyException(message);	
				}

				// Skip the rest of the response.
				while (true)
				{
					response = ReadLine(reader);

					// The proxy closed the connection before sending the blank line that ends its
					// headers.
					if (response == null)
					{
						string message = "The response received from the proxy server is incomplete.";
						Proxy.Trace(message);
						throw new ProxyException(message);	
					}

					// A blank or whitespace-only line ends the reply headers. From here on, the
					// stream carries the tunnelled server traffic.
					if (response.Trim().Length == 0)
					{
						break;
					}

					if (Proxy.TraceEnabled)
					{
						Proxy.Trace("Received: " + response);
					}
				}
			}
			catch (Exception exception)
			{
				// This also catches the ProxyExceptions thrown above, so callers receive them
				// wrapped as the inner exception.
				string message = "An error occurred receiving the HTTP connect reply.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}
		
		/// <summary>
		/// Reads one line a byte at a time, so nothing after the reply's blank line is taken from
		/// the stream. Returns null at the end of the stream.
		/// </summary>
		private static string ReadLine(Stream stream)
		{
			StringBuilder line = new StringBuilder();
			int b;

			while ((b = stream.ReadByte()) != -1)
			{
				if (b == '\n')
					return line.ToString().TrimEnd('\r');

				line.Append((char)b);
			}

			return line.Length > 0 ? line.ToString() : null;
		}

		#endregion

		#region Public Constructors

		/// <summary>
		/// Constructs an instance with the specified proxy address.
		/// </summary>
		/// <param name="proxyAddress">The proxy address.</param>
		public HttpProxyClient(string proxyAddress) : this(proxyAddress, defaultProxyPort)
		{
		}

		/// <summary>
		/// Constructs an instance with the specified proxy address and port.
		/// </summary>
		/// <param name="proxyAddress">The proxy address.</param>
		/// <param name="proxyPort">The proxy port.</param>
		public HttpProxyClient(string proxyAddress, int proxyPort) : base(proxyAddress, proxyPort)
		{
		}
		
		#endregion

		#region Public Methods

		/// <summary>
		/// Connects to the specified proxy server without authentication.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort">The server port.</param>
		public TcpClient Connect(string serverAddress, int serverPort)
		{
			return Connect(serverAddress, serverPort, null, null);
		}

		/// <summary>
		/// Connects to the specified proxy server.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort">The server port.</param>
		/// <param name="userName">The proxy user name.</param>
		/// <param name="password">The proxy password.</param>
		public override TcpClient Connect(string serverAddress, int serverPort, string userName, string password)
		{
			// This stays null if base.Connect throws, which tells the catch block whether there is
			// a connection to close.
			TcpClient tcpClient = null;

			try
			{
				// Connect to the proxy server.
				tcpClient = base.Connect(serverAddress, serverPort, userName, password);

				// Initiate an HTTP connect.
				SendHttpConnect(tcpClient, serverAddress, serverPort);

				// Receive an HTTP connect reply from the proxy.
				ReceiveHttpConnectReply(tcpClient);
				
				// The caller owns the returned connection and must close it.
				return tcpClient;
			}
			catch (Exception exception)
			{
				// Any failure after the proxy connection opened closes it, so a half-negotiated
				// tunnel is never returned.
				if (tcpClient != null)
				{
					tcpClient.Close();
				}

				string message = "An error occurred connecting to the HTTP proxy server.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}
		
		#endregion
	}
}
