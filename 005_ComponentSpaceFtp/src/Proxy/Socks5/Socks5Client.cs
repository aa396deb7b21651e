/*
 * Opens a TCP connection through a SOCKS 5 proxy to a destination server and returns it ready for
 * use. Connect runs the handshake in a fixed order on one TcpClient. First it offers an
 * authentication method and reads the proxy's choice. Then, only when a user name or password was
 * given, it sends the credentials and reads their status. Finally it sends the connect request and
 * reads its reply. Each step wraps any failure in a new ProxyException, including the
 * ProxyExceptions it raises itself, and Connect wraps again and closes the socket, so callers see
 * nested ProxyExceptions.
 */
using System;
using System.Net.Sockets;

namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// SOCKS 5 proxy client.
	/// Reference:
	/// RFC 1928 - SOCKS Protocol Version 5
	/// http://www.socks.nec.com/rfc/rfc1928.txt
	/// </summary>
	internal class Socks5Client : ProxyClientBase
	{
		/// <summary>
		/// Each reply is read into a buffer of this size, and only the bytesReceived bytes are
		/// parsed.
		/// </summary>
		private const int maximumResponseLength = 1024;
		/// <summary>
		/// Port used by the single-argument constructor; 1080 is the port assigned to SOCKS.
		/// </summary>
		private const int defaultProxyPort		= 1080;

		/// <summary>
		/// Starts the negotiation by offering exactly one authentication method, chosen by whether
		/// any credential was given; it must be the first message on the connection.
		/// </summary>
		private void SendSocksMethodCommand(TcpClient tcpClient, string userName, string password)
		{
			try
			{
				Socks5MethodCommand socks5MethodCommand = new Socks5MethodCommand();

				// A user name alone, or a password alone, is enough to offer username/password
				// instead of no authentication.
				if (userName != null || password != null)
				{
	 				// Include the username/password method.
					socks5MethodCommand.AddMethod(MethodType.UsernamePassword);
				}
				else
				{
					// Include the no authentication required method.
					socks5MethodCommand.AddMethod(MethodType.NoAuthenticationRequired);
				}

				byte[] socks5MethodCommandBytes = socks5MethodCommand.ToByteArray();

				if (Proxy.TraceEnabled)
				{
					Proxy.TraceBytes("Sending:", socks5MethodCommandBytes);
				}

				// Flushing pushes the request out before the matching receive call blocks waiting
				// for the reply.
				tcpClient.GetStream().Write(socks5MethodCommandBytes, 0, socks5MethodCommandBytes.Length);
				tcpClient.GetStream().Flush();
			}
			catch (Exception exception)
			{
				string message = "An error occurred sending the SOCKS 5 method request.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}

		/// <summary>
		/// Reads the proxy's choice of method. Only a NoAcceptableMethods answer is rejected here;
		/// Connect decides from the credentials, not from this reply, whether to send the
		/// username/password request.
		/// </summary>
		private void ReceiveSocksMethodReply(TcpClient tcpClient)
		{
			try
			{
				byte[] socks5MethodReplyBytes = new byte[maximumResponseLength];

				// One Read call of up to maximumResponseLength bytes; whatever it returns is
				// handed to the parser, and a count of zero means the proxy closed the stream.
				int bytesReceived = tcpClient.GetStream().Read(socks5MethodReplyBytes, 0, socks5MethodReplyBytes.Length);

				if (bytesReceived <= 0)
				{	
					// The connection was closed.
					string message = "No response was received from the proxy server.";
					Proxy.Trace(message);
					throw new ProxyException(message);
				}

				if (Proxy.TraceEnabled)
				{
					Proxy.TraceBytes("Received:", socks5MethodReplyBytes, 0, bytesReceived);
				}

				Socks5MethodReply socks5MethodReply = new Socks5MethodReply(socks5MethodReplyBytes, 0, bytesReceived);

				if (socks5MethodReply.MethodType == MethodType.NoAcceptableMethods)
				{
					string message = "The proxy server did not accept the authentication method.";
					Proxy.Trace(message);
					throw new ProxyException(message);
				}
			}
			catch (Exception exception)
			{
				string message = "An error occurred receiving the SOCKS 5 method reply.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}

		/// <summary>
		/// Sent only after the method reply has been read, as the subnegotiation that follows
		/// method selection.
		/// </summary>
		private void SendSocksUsernamePasswordCommand(TcpClient tcpClient, string userName, string password)
		{
			try
			{
				Socks5UsernamePasswordCommand socks5UsernamePasswordCommand = new Socks5UsernamePasswordCommand(userName, password);

				byte[] socks5UsernamePasswordCommandBytes = socks5UsernamePasswordCommand.ToByteArray();

				if (Proxy.TraceEnabled)
				{
					Proxy.TraceBytes("Sending:", socks5UsernamePasswordCommandBytes);
				}

				tcpClient.GetStream().Write(socks5UsernamePasswordCommandBytes, 0, socks5UsernamePasswordCommandBytes.Length);
				tcpClient.GetStream().Flush();
			}
			catch (Exception exception)
			{
				string message = "An error occurred sending the SOCKS 5 username/password request.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}

		/// <summary>
		/// Any status other than Succeeded ends the handshake, and Connect's catch then closes the
		/// connection.
		/// </summary>
		private void ReceiveSocksUsernamePasswordReply(TcpClient tcpClient)
		{
			try
			{
				byte[] socks5UsernamePasswordReplyBytes = new byte[maximumResponseLength];

				int bytesReceived = tcpClient.GetStream().Read(socks5UsernamePasswordReplyBytes, 0, socks5UsernamePasswordReplyBytes.Length);

				if (bytesReceived <= 0)
				{	
					// The connection was closed.
					string message = "No response was received from the proxy server.";
					Proxy.Trace(message);
					throw new ProxyException(message);
				}

				if (Proxy.TraceEnabled)
				{
					Proxy.TraceBytes("Received:", socks5UsernamePasswordReplyBytes, 0, bytesReceived);
				}

				Socks5UsernamePasswordReply socks5UsernamePasswordReply = new Socks5UsernamePasswordReply(socks5UsernamePasswordReplyBytes, 0, bytesReceived);

				if (socks5UsernamePasswordReply.AuthenticationStatus != AuthenticationStatus.Succeeded)
				{
					string message = "The proxy server failed to authenticate the user.";
					Proxy.Trace(message);
					throw new ProxyException(message);
				}
			}
			catch (Exception exception)
			{
				string message = "An error occurred receiving the SOCKS 5 username/password reply.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}

		/// <summary>
		/// Builds the CONNECT request, choosing the address type from the text of serverAddress.
		/// </summary>
		private void SendSocksConnectCommand(TcpClient tcpClient, string serverAddress, int serverPort)
		{
			try
			{
				Socks5ConnectCommand socks5ConnectCommand = new Socks5ConnectCommand();
				socks5ConnectCommand.DestinationAddress	= serverAddress;
				socks5ConnectCommand.DestinationPort	= serverPort;
				// A literal address is sent under its own type, a host name for the proxy to resolve.
				System.Net.IPAddress ipAddress;
				// A dotted IPv4 literal gives IPv4, and a literal whose family is InterNetworkV6
				// gives IPv6. Text that does not parse, such as a host name, goes as DomainName.
				socks5ConnectCommand.AddressType = !System.Net.IPAddress.TryParse(serverAddress, out ipAddress) ? AddressType.DomainName :
					ipAddress.AddressFamily == AddressFamily.InterNetworkV6 ? AddressType.IPv6 : AddressType.IPv4;

				byte[] socks5ConnectCommandBytes = socks5ConnectCommand.ToByteArray();

				if (Proxy.TraceEnabled)
				{
					Proxy.TraceBytes("Sending:", socks5ConnectCommandBytes);
				}

				tcpClient.GetStream().Write(socks5ConnectCommandBytes, 0, socks5ConnectCommandBytes.Length);
				tcpClient.GetStream().Flush();
			}
			catch (Exception exception)
			{
				string message = "An error occurred sending the SOCKS 5 connect request.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}

		/// <summary>
		/// Unlike the other replies, this one is read in two steps because its length depends on
		/// the address type it carries.
		/// </summary>
		private void ReceiveSocksConnectReply(TcpClient tcpClient)
		{
			try
			{
				byte[] socks5CommandReplyBytes = new byte[maximumResponseLength];

				// The reply is version, code, reserved, address type, the address (4 or 16 bytes, or
				// a length byte and a name) and the port, read to its exact length.
				int bytesReceived = Read(tcpClient.GetStream(), socks5CommandReplyBytes, 0, 5);

				// Five bytes cover the four fixed header bytes plus the first address byte, which
				// for a domain name is its length. If fewer arrive, the second read is skipped and
				// the short reply goes straight to the checks below.
				if (bytesReceived == 5)
				{
					byte addressType = socks5CommandReplyBytes[3];
					// addressLength counts the whole address field, including byte 4 already read:
					// 4 for IPv4, 16 for IPv6, and the length byte plus the name for a domain
					// name.
					int addressLength = addressType == (byte)AddressType.IPv6 ? 16 :
						addressType == (byte)AddressType.DomainName ? socks5CommandReplyBytes[4] + 1 : 4;
					// Reads the rest of the address (addressLength - 1, since one byte is in hand)
					// plus the two port bytes. For IPv4 that is 3 + 2 = 5 more, giving 10 in
					// total. For a 9-character name, addressLength is 10 and 11 more are read,
					// giving 4 + 1 + 9 + 2 = 16.
					bytesReceived += Read(tcpClient.GetStream(), socks5CommandReplyBytes, 5, addressLength - 1 + 2);
				}

				if (bytesReceived <= 0)
				{	
					// The connection was closed.
					string message = "No response was received from the proxy server.";
					Proxy.Trace(message);
					throw new ProxyException(message);
				}

				if (Proxy.TraceEnabled)
				{
					Proxy.TraceBytes("Received:", socks5CommandReplyBytes, 0, bytesReceived);
				}

				Socks5CommandReply socks5CommandReply = new Socks5CommandReply(socks5CommandReplyBytes, 0, bytesReceived);

				// Any code but RequestGranted is reported with the code's enum name in the
				// message.
				if (socks5CommandReply.ReplyCode != ReplyCode.RequestGranted)
				{
					string message = "The proxy server returned the error code - " + socks5CommandReply.ReplyCode;
					Proxy.Trace(message);
					throw new ProxyException(message);
				}
			}
			catch (Exception exception)
			{
				string message = "An error occurred receiving the SOCKS 5 connect reply.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}

		/// <summary>
		/// Uses defaultProxyPort when no proxy port is given.
		/// </summary>
		public Socks5Client(string proxyAddress)
			: this(proxyAddress, defaultProxyPort)
		{
		}

		public Socks5Client(string proxyAddress, int proxyPort)
			: base(proxyAddress, proxyPort)
		{
		}

		/// <summary>
		/// These overloads pass null for missing credentials; with both null, no authentication is
		/// offered.
		/// </summary>
		public TcpClient Connect(string serverAddress, int serverPort)
		{
			return Connect(serverAddress, serverPort, null);
		}

		public TcpClient Connect(string serverAddress, int serverPort, string userName)
		{
			return Connect(serverAddress, serverPort, userName, null);
		}

		/// <summary>
		/// Runs the whole handshake on the connection from base.Connect and returns that same
		/// TcpClient. After a granted reply, its stream carries traffic to the destination.
		/// </summary>
		public override TcpClient Connect(string serverAddress, int serverPort, string userName, string password)
		{
			TcpClient tcpClient = null;

			try
			{
				tcpClient = base.Connect(serverAddress, serverPort, userName, password);

				SendSocksMethodCommand(tcpClient, userName, password);
				ReceiveSocksMethodReply(tcpClient);

				// This is the same test as in SendSocksMethodCommand, so credentials are sent
				// exactly when username/password was the method offered.
				if (userName != null || password != null)
				{
					SendSocksUsernamePasswordCommand(tcpClient, userName, password);
					ReceiveSocksUsernamePasswordReply(tcpClient);
				}

				SendSocksConnectCommand(tcpClient, serverAddress, serverPort);
				ReceiveSocksConnectReply(tcpClient);

				return tcpClient;
			}
			catch (Exception exception)
			{
				// tcpClient stays null if base.Connect threw; otherwise the half-negotiated socket
				// is closed before the exception is wrapped and rethrown.
				if (tcpClient != null)
				{
					tcpClient.Close();
				}

				string message = "An error occurred connecting to the SOCKS 5 proxy server.";

				if (Proxy.TraceEnabled)
				{
					Proxy.Trace(message);
					Proxy.Trace(exception.ToString());
				}

				throw new ProxyException(message, exception);
			}
		}
	}
}
