using System;
using System.Text;
using System.Net;
using System.Net.Sockets;
using System.ComponentModel;
using System.Runtime.CompilerServices;

using ComponentSpace.Ftp.Commands;
using ComponentSpace.Ftp.Proxy;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Represents a command connection to an FTP server.
	/// </summary>
	public class FtpCommandConnection : System.IDisposable
	{
		#region Internal Types

		/// <summary>
		/// The tcp client class is derived to expose the local end point of the underlying socket.
		/// </summary>
		private class FtpTcpClient : TcpClient
		{
			/// <summary>
			/// This is null once the underlying socket is gone. The cast assumes an IP socket,
			/// which is all a TcpClient creates.
			/// </summary>
			public IPEndPoint LocalEndPoint
			{
				get
				{
					if (Client == null)
					{
						return null;
					}
					else
					{
						return (IPEndPoint)Client.LocalEndPoint;
					}
				}
			}
		}

		#endregion

		#region Constants
		
		/// <summary>
		/// Timeouts are in milliseconds, so 60000 is 60 seconds.
		/// </summary>
		private const int defaultSendTimeout = 60000;
		private const int defaultReceiveTimeout = 60000;

		/// <summary>
		/// Replies start with a three-digit code. A '-' in the fourth position, as in
		/// "220-Welcome", opens a multi-line reply. That reply ends at a line starting "220 ".
		/// </summary>
		private const int replyCodeLength = 3;
		private const char multiLineReplyIndicator = '-';

		/// <summary>
		/// This is the standard FTP control port.
		/// </summary>
		internal const int defaultCommandPort = 21;

		#endregion

		#region Instance variables

		private ISynchronizeInvoke  synchronizingObject;
		private ProxySettings		proxySettings;
		private int					sendTimeout = defaultSendTimeout;
		private int					receiveTimeout = defaultReceiveTimeout;
		private TcpClient			tcpClient;
		private NetworkStream		networkStream;
		/// <summary>
		/// This records which data connection type last succeeded, so Auto can try it first.
		/// Connect resets it to Auto.
		/// </summary>
		private DataConnectionType  lastDataConnectionType = DataConnectionType.Auto;

		/// <summary>
		/// Command traced event.
		/// </summary>
		public event CommandTracedEventHandler			CommandTraced;

		#endregion

		/// <summary>
		/// Constructor.
		/// </summary>
		public FtpCommandConnection()
		{
			Ftp.ShowNagDialog();
		}

		#region Methods

		/// <summary>
		/// Dispose of the command connection.
		/// </summary>
		public void Dispose()
		{
			Disconnect();
		}

		/// <summary>
		/// Called when a command trace entry is to be traced.
		/// </summary>
		/// <param name="commandTraceEntryType">The command trace entry type.</param>
		/// <param name="traceText">The trace text.</param>
		private void OnCommandTraced(CommandTraceEntryType commandTraceEntryType, string traceText)
		{
			//
			// Forward the event to the component's user.
			//
			if (CommandTraced != null)
			{
				if (synchronizingObject != null)
				{
					// BeginInvoke does not wait for the handler, so trace events are delivered
					// asynchronously and may arrive after this method returns.
					synchronizingObject.BeginInvoke(CommandTraced, new object [] {this, new CommandTracedEventArgs(commandTraceEntryType, traceText)});
				}
				else
				{
					CommandTraced(this, new CommandTracedEventArgs(commandTraceEntryType, traceText));
				}
			}
		}

		#endregion

		#region Properties
		
		/// <summary>
		/// The number of milliseconds to wait for the command request to be sent to the server.
		/// </summary>
		public int SendTimeout
		{
			set
			{
				sendTimeout = value;
			}

			get
			{
				return sendTimeout;
			}
		}

		/// <summary>
		/// The number of milliseconds to wait for the command response from the server.
		/// </summary>
		public int ReceiveTimeout
		{
			set
			{
				receiveTimeout = value;
			}

			get
			{
				return receiveTimeout;
			}
		}
		
		/// <summary>
		/// The object used to marshal the event handler calls that are issued as a result of FTP events.
		/// </summary>
		public ISynchronizeInvoke SynchronizingObject
		{
			set
			{
				synchronizingObject = value;
			}

			get
			{
				return synchronizingObject;
			}
		}

		/// <summary>
		/// Get/set the proxy settings.
		/// </summary>
		public ProxySettings ProxySettings
		{
			set
			{
				proxySettings = value;
			}

			get
			{
				return proxySettings;
			}
		}

		#endregion
		
		#region FTP related methods

		/// <summary>
		/// Is the client connected to a server?
		/// </summary>
		public bool Connected
		{
			get
			{
				// A non-null client counts as connected. A connection that the server dropped
				// still reports true until Disconnect runs.
				return tcpClient != null;
			}
		}

		/// <summary>
		/// Connect to the specified FTP server on the default command port, 21.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		public void Connect(string serverAddress)
		{
			Connect(serverAddress, defaultCommandPort);
		}

		/// <summary>
		/// Connect to the specified FTP server.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="port">The port number.</param>
		public void Connect(string serverAddress, int port)
		{
			IPAddress address;
			IPHostEntry hostEntry;
			IProxyClient proxyClient;

			if (Ftp.TraceEnabled)
			{
				Ftp.Trace("Connecting to command port " + serverAddress + ":" + port);
				Ftp.Trace("Command connection send timeout:  " + sendTimeout + " ms");
				Ftp.Trace("Command connection receive timeout:  " + receiveTimeout + " ms");
			}

			OnCommandTraced(CommandTraceEntryType.Status, "Connecting to command port " + serverAddress + ":" + port);			

			try
			{
				// Get the server address.
				try
				{
					// A literal IP address is tried first. A FormatException means a host name,
					// which for a direct connection is resolved through DNS, and its first address
					// is used. Through a proxy the proxy resolves it.
					address = IPAddress.Parse(serverAddress);
				}
				catch (FormatException)
				{			
					address = null;
					if (proxySettings == null || proxySettings.ProxyType == ProxyType.None)
					{
						hostEntry = Dns.GetHostByName(serverAddress);
						address = hostEntry.AddressList[0];
					}
				}

				// Ensure we are currently disconnected.
				Disconnect();

				// Create a TCP/IP client.
				if (proxySettings != null && proxySettings.ProxyType != ProxyType.None)
				{
					proxyClient = ProxyClientFactory.CreateProxyClient(proxySettings);
					proxyClient.SendTimeout = sendTimeout;
					proxyClient.ReceiveTimeout = receiveTimeout;
					// Through a proxy the host name is passed unresolved, so the proxy does the
					// lookup. The returned client is not an FtpTcpClient, which rules out inbound
					// data connections.
					tcpClient = proxyClient.Connect(serverAddress, port, proxySettings.UserName, proxySettings.Password);
				}
				else
				{
					tcpClient = new FtpTcpClient();
					tcpClient.Connect(address, port);
				}
				// The timeouts are applied to the final client whichever path created it.
				tcpClient.SendTimeout    = sendTimeout;
				tcpClient.ReceiveTimeout = receiveTimeout;
				// The linger time is in seconds: 60000 / 1000 = 60 s. A send timeout below 1000 ms
				// gives 0, which makes Close reset the connection instead of draining it.
				tcpClient.LingerState    = new LingerOption(true, sendTimeout/1000);
				// Commands are short writes. Disabling Nagle sends each one immediately instead of
				// holding it while an acknowledgement is pending.
				tcpClient.NoDelay        = true;

				// A new session starts with no preference, so Auto first tries outbound.
				lastDataConnectionType = DataConnectionType.Auto;
			
				// Get the network I/O stream.
				networkStream = tcpClient.GetStream();
			}
			catch (Exception e)
			{
				string errorText = "Connection to command port failed - " + e.Message;
                Ftp.Trace(errorText);
				if (e is SocketException)
				{
					SocketException socketException = (SocketException)e;
					Ftp.Trace("Socket error code - " + socketException.ErrorCode);
				}
                // This closes and clears the client so Connected reports false after a failed attempt.
                if (tcpClient != null)
                    tcpClient.Close();
                tcpClient = null;
				throw new FtpException(errorText, e);
			}

			Ftp.Trace("Connected to command port " + serverAddress + ":" + port);			
			OnCommandTraced(CommandTraceEntryType.Status, "Connected to " + serverAddress + ":" + port);			
		}
		
		/// <summary>
		/// Disconnect from the FTP server.
		/// </summary>
		public void Disconnect()
		{
			if (tcpClient == null)
			{
				return;
			}

			Ftp.Trace("Disconnecting from command port");
			try
			{
				// GetStream throws on an unconnected client. The exception is traced and swallowed
				// so the client is still closed below.
				if (tcpClient != null && tcpClient.GetStream() != null)
				{
					tcpClient.GetStream().Close();
				}
			}
			catch (Exception e)
			{
				Ftp.Trace("Error disconnecting from command port - " + e.ToString());
			}

			try
			{
				if (tcpClient != null)
				{
					tcpClient.Close();
				}
			}
			catch (Exception e)
			{
				Ftp.Trace("Error disconnecting from command port - " + e.ToString());
			}
			// Both fields are cleared even if closing failed, so a second Disconnect returns
			// early.
			tcpClient     = null;
			networkStream = null;

			Ftp.Trace("Disconnected from command port");
		}

		/// <summary>
		/// Send an FTP command.
		/// </summary>
		/// <param name="command">The command.</param>
		/// <param name="commandTrace">The command to be traced.</param>
		public void Send(string command, string commandTrace)
		{
			if (tcpClient == null)
			{
				string errorText = "Cannot send command as not connected";
				Ftp.Trace(errorText);
				throw new FtpException(errorText);
			}

			if (commandTrace == null)
			{
				// A command can be traced with different text from what is sent. With no trace
				// text, the command itself is traced.
				commandTrace = command;
			}

			try
			{
				OnCommandTraced(CommandTraceEntryType.Command, commandTrace);

				// Send command to remote host.	
				byte[] commandBytes = Encoding.ASCII.GetBytes(command);					
				if (Ftp.TraceEnabled)
				{
					Ftp.Trace("-->> FTP command: " + commandTrace);
				}
				// The command is sent exactly as given, with no line terminator added. Non-ASCII
				// characters are encoded as '?'.
				networkStream.Write(commandBytes, 0, commandBytes.Length);
			}

			// Pass the exception directly to the client.
			catch (FtpException e)
			{
				throw e;
			}

			// Handle socket related exceptions.
			catch (Exception e)
			{
				string errorText = "Send command failed - " + e.ToString();
				Ftp.Trace(errorText);
				if (e is SocketException)
				{
					SocketException socketException = (SocketException)e;
					Ftp.Trace("Socket error code - " + socketException.ErrorCode);
				}
				throw new FtpException(errorText, e);
			}
		}

		/// <summary>
		/// Send an FTP command.
		/// </summary>
		/// <param name="ftpCommand">The command.</param>
		public void Send(FtpCommand ftpCommand)
		{
			Send(ftpCommand.ToString(), ftpCommand.ToTraceString());
		}

		/// <summary>
		/// Read a line from the network stream.
		/// </summary>
		private string ReadLine()
		{
			// Is there a connection?
			if (tcpClient == null)
			{
				string errorText = "Cannot receive data as not connected";
				Ftp.Trace(errorText);
				throw new FtpException(errorText);
			}

			StringBuilder replyStringBuilder = new StringBuilder();

			int		charRead;
			string	charText;

			try
			{
				// Read entire reply.
				while (true)
				{
					// Reading one byte at a time never consumes bytes past the end of the reply
					// line. The next reply stays intact in the stream.
					charRead = networkStream.ReadByte();
					if (charRead == -1)
					{
						string errorText = "Cannot receive command response as end of stream";
						Ftp.Trace(errorText);
						throw new FtpException(errorText);
					}

					// ASCII encoding is required in order to read control messages as binary 255 (0xFF) will be converted
					// into character 63 (?). See RFC959.
					charText = Encoding.ASCII.GetString(new byte[] {(byte)charRead});
					// CR is dropped wherever it occurs and LF ends the line. The returned text
					// never contains either character.
					if (charText.Equals("\r"))
					{
						// Ignore.
					}
					else if (charText.Equals("\n"))
					{
						break;
					}
					else
					{
						replyStringBuilder.Append(charText);
					}
				}

				return replyStringBuilder.ToString();
			}
				// Handle socket related exceptions.
			catch (Exception e)
			{
				if (Ftp.TraceEnabled)
				{
					string readtext = replyStringBuilder.ToString();
					if (readtext != null && readtext.Length > 0)
					{
						Ftp.Trace("Partially read command line - " + readtext);								
					}
				}

				string errorText = "Error reading command line - " + e.ToString();
				Ftp.Trace(errorText);
				if (e is SocketException)
				{
					SocketException socketException = (SocketException)e;
					Ftp.Trace("Socket error code - " + socketException.ErrorCode);
				}
				throw new FtpException(errorText, e);
			}
		}

		/// <summary>
		/// Receive the text from an FTP command response.
		/// </summary>
		/// <returns>The command response string.</returns>
		public string ReceiveCommandReplyString()
		{
			// Is there a connection?
			if (tcpClient == null)
			{
				string errorText = "Cannot receive command response as not connected";
				Ftp.Trace(errorText);
				throw new FtpException(errorText);
			}

			try
			{
				// Read the first line of the response, the authoritative reply code.
				string line1 = ReadLine();
				if (line1 == null)
				{
					string errorText = "Cannot receive command response as end of stream";
					Ftp.Trace(errorText);
					throw new FtpException(errorText);
				}

				// Check for a multi-line reply.
				if (line1.Length > replyCodeLength && line1[replyCodeLength] == multiLineReplyIndicator)
				{
					// The first three characters, for example "220", identify the closing line of
					// the block.
					string replyCodeStart = line1.Substring(0, replyCodeLength);

					StringBuilder replyStringBuilder = new StringBuilder(line1);

					while (true)
					{
						string lineN = ReadLine();
						if (lineN == null)
						{
							string errorText = "Cannot receive command response as end of stream";
							Ftp.Trace(errorText);
							throw new FtpException(errorText);
						}
						// The builder already holds the first line, so every following line is
						// joined with Environment.NewLine.
						if (replyStringBuilder.Length > 0)
						{
							replyStringBuilder.Append(Environment.NewLine);
						}
						replyStringBuilder.Append(lineN);

						// Check for the last line containing the reply code.
						if (lineN.Length > replyCodeLength &&
							lineN.Substring(0, replyCodeLength) == replyCodeStart &&
							lineN[replyCodeLength] == ' ')
						{
							// The block closes on a line with the same code followed by a space.
							// Lines with other codes or no space are kept as text.
							break;
						}
					}

					line1 = replyStringBuilder.ToString();
				}

				if (Ftp.TraceEnabled)
				{
					Ftp.Trace("<<-- FTP command reply: " + line1);
				}

				OnCommandTraced(CommandTraceEntryType.CommandReply, line1);

				// A multi-line reply is returned as a single string that begins with the first
				// line's code.
				return line1;
			}

			// Pass the exception directly to the client.
			catch(FtpException e)
			{
				throw e;
			}

			// Handle socket related exceptions.
			catch (Exception e)
			{
				string errorText = "Receive command failed - " + e.ToString();
				Ftp.Trace(errorText);
				throw new FtpException(errorText, e);
			}
		}

		/// <summary>
		/// Receive an FTP command response.
		/// </summary>
		/// <returns>The command response.</returns>
		public FtpCommandReply Receive()
		{
			return new FtpCommandReply(ReceiveCommandReplyString());
		}

		/// <summary>
		/// Handle an outbound data connection request.
		/// </summary>
		/// <param name="ftpDataConnection">The FTP data connection.</param>
		public void OpenOutboundDataConnection(FtpDataConnection ftpDataConnection)
		{
			// Get the passive port on the remote server.
			PassiveCommand passiveCommand = new PassiveCommand();
			// PASV asks the server to listen. The client then connects out to the address given in
			// the reply.
			Send(passiveCommand);
			FtpCommandReply passiveReply = Receive();
			if (!passiveReply.IsPositiveCompletionReply())
			{
				string errorText = "Passive command failed - " + passiveReply.ToString();
				Ftp.Trace(errorText);
				throw new FtpException(errorText);
			}
			// The reply text is expected to carry the host and port that PASV returned.
			IPEndPoint remoteEndpoint = FtpCommand.ParseHostPort(passiveReply.Text);

			OnCommandTraced(CommandTraceEntryType.DataConnection, "Connecting to data port " + remoteEndpoint.ToString());

			ftpDataConnection.Connect(remoteEndpoint, proxySettings);
			
			OnCommandTraced(CommandTraceEntryType.DataConnection, "Connected to data port " + remoteEndpoint.ToString());
		}
		
		/// <summary>
		/// Handle an inbound data connection request.
		/// </summary>
		/// <param name="ftpDataConnection">The FTP data connection.</param>
		public void OpenInboundDataConnection(FtpDataConnection ftpDataConnection)
		{
			// The local listen address is not available through a proxy server. Use the command
			// connection's local address for obtain the listen address.
			if (!(tcpClient is FtpTcpClient))
			{
				string errorText = "Inbound connections through a proxy server are not supported.";				
				Ftp.Trace(errorText);				
				throw new FtpException(errorText);
			}
			
			// Listen for an inbound data connection
			try
			{
				// The earlier check guarantees this cast succeeds.
				FtpTcpClient ftpTcpClient = (FtpTcpClient)tcpClient;
				// Use the same local address as the command connection and let Windows assign a port number.
				IPEndPoint localEndpoint = ftpDataConnection.Listen(new IPEndPoint(ftpTcpClient.LocalEndPoint.Address, 0));
				// Override the local IP address as the listener does not specify an address.
				localEndpoint.Address = ftpTcpClient.LocalEndPoint.Address;
			
				// Request that the server establish the data connection.
				PortCommand portCommand = new PortCommand();
				portCommand.HostPort = localEndpoint;
				// PORT tells the server where to connect. It must be sent after Listen so the port
				// is already open when the server connects.
				Send(portCommand);
				FtpCommandReply portReply = Receive();
				if (!portReply.IsPositiveCompletionReply())
				{
					string errorText = "Port command failed - " + portReply.ToString();
					Ftp.Trace(errorText);
					throw new FtpException(errorText);
				}

				OnCommandTraced(CommandTraceEntryType.DataConnection, "Listening on data port " + localEndpoint.ToString());
			}
			catch (Exception e)
			{
				// The listener is closed before the exception is rethrown. An Auto fallback can
				// then reuse the same data connection object.
				ftpDataConnection.Disconnect();
				throw e;
			}
		}

		/// <summary>
		/// Open a data connection to the FTP server.
		/// </summary>
		/// <param name="ftpDataConnection">The FTP data connection.</param>
		/// <param name="dataConnectionType">The type of data connection to use.</param>
		public void OpenDataConnection(FtpDataConnection ftpDataConnection, DataConnectionType dataConnectionType)
		{
			switch (dataConnectionType)
			{				
				// The client uses an inbound connection.
				case DataConnectionType.Inbound:
				{
					//
					// Handle the inbound connection.
					//
					OpenInboundDataConnection(ftpDataConnection);
	
					// Keep track of the connection type in case we have to use the Auto setting next.
					lastDataConnectionType = DataConnectionType.Inbound;
					break;
				}

				// The client uses an outbound connection.
				case DataConnectionType.Outbound:
				{
					//
					// Handle the outbound connection.
					//
					OpenOutboundDataConnection(ftpDataConnection);

					// Keep track of the connection type in case we have to use the Auto setting next.
					lastDataConnectionType = DataConnectionType.Outbound;
					break;
				}

				// The client automatically chooses the connection type based on the connection type that worked.
				case DataConnectionType.Auto:
				{
					// Auto tries the type that last worked first. Only a success updates
					// lastDataConnectionType, so the preference follows whichever attempt
					// succeeded.
					if (lastDataConnectionType == DataConnectionType.Inbound)
					{
						//
						// The last connection type was inbound. Try inbound and then outbound.
						//
						try
						{
							// If this fails, outbound is tried next. If that also fails, its
							// exception is the one that propagates and the inbound error is lost.
							OpenInboundDataConnection(ftpDataConnection);
				
							// Keep track of the connection type in case we have to use the Auto setting next.
							lastDataConnectionType = DataConnectionType.Inbound;						
						}

						catch (Exception)
						{
							//
							// Fall back to an outbound connection.
							//
							OpenOutboundDataConnection(ftpDataConnection);

							// Keep track of the connection type in case we have to use the Auto setting next.
							lastDataConnectionType = DataConnectionType.Outbound;
						}
					}
					else
					{
						//
						// The last connection type was outbound (or auto). Try outbound and then inbound.
						//
						try
						{
							// If this fails, inbound is tried next. Through a proxy inbound always
							// throws, so the proxy error replaces the outbound one.
							OpenOutboundDataConnection(ftpDataConnection);
							
							// Keep track of the connection type in case we have to use the Auto setting next.
							lastDataConnectionType = DataConnectionType.Outbound;
						}

						catch (Exception)
						{
							//
							// Fall back to an inbound connection.
							//
							OpenInboundDataConnection(ftpDataConnection);

							// Keep track of the connection type in case we have to use the Auto setting next.
							lastDataConnectionType = DataConnectionType.Inbound;
						}
					}
					
					break;
				}
			}
		}

		#endregion
	}
}
