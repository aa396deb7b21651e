using System;
using System.ComponentModel;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using ComponentSpace.Ftp.Proxy;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// A data connection used to transfer data to and from the FTP server.
	/// </summary>
	public class FtpDataConnection : IDisposable
	{
		/// <summary>
		/// Both timeouts default to 60 seconds and are applied to the socket on every connect or
		/// accept.
		/// </summary>
		const int defaultSendTimeout = 60000;
		const int defaultReceiveTimeout = 60000;
		/// <summary>
		/// The accept loop polls for a pending client at this interval instead of blocking in
		/// AcceptTcpClient, so the wait can be bounded by the receive timeout.
		/// </summary>
		const int acceptPendingCheckInterval = 500;
		/// <summary>
		/// Send and receive buffers are 32 KB each, and Send and Receive size their copy buffers
		/// from the socket's buffer sizes.
		/// </summary>
		const int sendBufferSize = 32768;
		const int receiveBufferSize = 32768;

		ISynchronizeInvoke synchronizingObject;
		int sendTimeout = defaultSendTimeout;
		int receiveTimeout = defaultReceiveTimeout;
		TcpListener tcpListener = null;
		TcpClient tcpClient = null;

		public FtpDataConnection()
		{
			// Display the nag dialog if required.
			Ftp.ShowNagDialog();
		}

		/// <summary>
		/// Disposing only closes the listener and client; it does not raise any final
		/// DataTransferred event.
		/// </summary>
		public void Dispose()
		{
			Disconnect();
		}
		
		public event DataTransferredEventHandler DataTransferred;

		/// <summary>
		/// The amount of time, in milliseconds, that a connection will block outgoing messages.
		/// </summary>
		/// <devdoc>
		/// Represents the amount of time a connection will block outgoing messages to wait for successful message transmission when you use a blocking socket. For non-blocking sockets, if data does not transmit immediately, a WSAEWOULDBLOCK error is returned. For blocking sockets, the connection blocks messages for the amount of the time you specify in this property, and if the message has not transmitted by the timeout,an error code is returned.
		/// For blocking sockets, this property defaults to 60,000 milliseconds.
		/// </devdoc>
		public int SendTimeout
		{
			get {return sendTimeout;}
			set {sendTimeout = value;}
		}

		/// <summary>
		/// The amount of time, in milliseconds, that a connection will block incoming messages.
		/// </summary>
		/// <devdoc>
		/// Represents the amount of time a connection will block incoming messages to wait for successful message receipt when you use a blocking socket. For non-blocking sockets, if data is not received immediately, a WSAEWOULDBLOCK error is returned. For blocking sockets, the connection blocks messages for the amount of the time you specify in this property, and if data hasn't been received by the timeout, an error code is returned.
		/// For blocking sockets, this property defaults to 60,000 milliseconds.
		/// </devdoc>
		public int ReceiveTimeout
		{
			get {return receiveTimeout;}
			set {receiveTimeout = value;}
		}

		/// <summary>
		/// The ISynchronizeInvoke object to use for marshaling event handler calls.
		/// </summary>
		public ISynchronizeInvoke SynchronizingObject
		{
			get {return synchronizingObject;}
			set {synchronizingObject = value;}
		}

		/// <summary>
		/// Determines whether the server's accept is required to complete the connection.
		/// </summary>
		public bool AcceptRequired
		{
			// True only between a successful Listen and the end of Accept, which always clears the
			// listener.
			get {return tcpListener != null;}
		}

		/// <summary>
		/// Determines whether the socket is connected.
		/// </summary>
		public bool Connected
		{
			get {return tcpClient != null;}
		}

		/// <summary>
		/// Returns null when no client is connected, so callers such as
		/// FtpWebRequest.GetRequestStream can hand back null.
		/// </summary>
		public Stream Stream
		{
			get
			{
				if (tcpClient == null)
					return null;
				
				return tcpClient.GetStream();
			}
		}

		/// <summary>
		/// Connect to the data port.
		/// </summary>
		/// <param name="dataPort"></param>
		public void Connect(IPEndPoint dataPort)
		{
			Connect(dataPort, null);
		}		
		
		/// <summary>
		/// Connect to the data port and use proxy settings.
		/// </summary>
		/// <param name="dataPort"></param>
		/// <param name="proxySettings"></param>
		public void Connect(IPEndPoint dataPort, ProxySettings proxySettings)
		{
			try
			{
				// Any previous listener or client is closed first so a reused instance never leaks
				// an earlier socket.
				Disconnect();

				if (Ftp.TraceEnabled)
				{
					Ftp.Trace("Connecting to data port " + dataPort.ToString());
					Ftp.Trace("Data connection send timeout:  " + sendTimeout + " ms");
					Ftp.Trace("Data connection receive timeout:  " + receiveTimeout + " ms");
				}
				
				// A ProxyType of None is treated the same as no proxy settings at all.
				if (proxySettings != null && proxySettings.ProxyType != ProxyType.None)
				{
					IProxyClient proxyClient = ProxyClientFactory.CreateProxyClient(proxySettings);
					proxyClient.SendTimeout = sendTimeout;
					proxyClient.ReceiveTimeout = receiveTimeout;
					tcpClient = proxyClient.Connect(dataPort.Address.ToString(), dataPort.Port,
						proxySettings.UserName, proxySettings.Password);
				}
				else
				{
					tcpClient = new TcpClient();
					tcpClient.Connect(dataPort);
				}

				tcpClient.SendTimeout = sendTimeout;
				tcpClient.ReceiveTimeout = receiveTimeout;
				tcpClient.SendBufferSize = sendBufferSize;
				tcpClient.ReceiveBufferSize = receiveBufferSize;
				// Linger time is the send timeout in whole seconds, so 60000 ms gives 60 s and
				// anything under 1000 ms gives 0.
				tcpClient.LingerState = new LingerOption(true, sendTimeout/1000);

				Ftp.Trace("Connected to data port " + dataPort.ToString());
			}
			catch (Exception exception)
			{
				string reason = "Connecting to data port failed - " + exception.ToString();
				Ftp.Trace(reason);
				
				if (exception is SocketException)
				{
					SocketException socketException = (SocketException)exception;
					Ftp.Trace("Socket error code - " + socketException.ErrorCode);
				}
				
				// The client is closed and the field cleared so Connected reports false after a
				// failed connect, even if the proxy had returned a client.
				if (tcpClient != null)
					tcpClient.Close();
				tcpClient = null;
				throw new FtpException(reason, exception);
			}
		}

		/// <summary>
		/// Put socket in listening mode to await accept.
		/// </summary>
		/// <param name="localEndPoint"></param>
		public IPEndPoint Listen(IPEndPoint localEndPoint)
		{
			try
			{
				// Disconnect (i.e. close) the previously opened listen connection if any.
				Disconnect();

				// An end point with port 0 lets the system pick a free port, and the chosen end
				// point is returned for the caller to advertise.
				tcpListener = new TcpListener(localEndPoint);

				if (Ftp.TraceEnabled)
					Ftp.Trace("About to listen on data port " + tcpListener.LocalEndpoint);

				tcpListener.Start();
				
				if (Ftp.TraceEnabled)
					Ftp.Trace("Listening on data port " + tcpListener.LocalEndpoint);

				return (IPEndPoint)tcpListener.LocalEndpoint;
			}
			catch (Exception exception)
			{
				string reason = "Listening on data port failed - " + exception.ToString();
				Ftp.Trace(reason);
				
				if (exception is SocketException)
				{
					SocketException socketException = (SocketException)exception;
					Ftp.Trace("Socket error code - " + socketException.ErrorCode);
				}
				
				// The listener is stopped but the field is left set, so Disconnect stops it again
				// on the next call.
				if (tcpListener != null)
					tcpListener.Stop();

				throw new FtpException(reason, exception);
			}
		}

		/// <summary>
		/// Server side accept of connection.
		/// </summary>
		public void Accept()
		{
			// Does nothing in the connect (non-listening) mode, so callers can always call Accept
			// after a command.
			if (tcpListener == null)
				return;

			try
			{
				if (Ftp.TraceEnabled)
				{
					Ftp.Trace("Accepting connection to data port " + tcpListener.LocalEndpoint);
					Ftp.Trace("Data connection send timeout:  " + sendTimeout + " ms");
					Ftp.Trace("Data connection receive timeout:  " + receiveTimeout + " ms");
				}

				// Wait until a client is pending the connection or time out and throw an exception.
				int waitTime = 0;
				
				// The loop runs at least once and keeps sleeping while the elapsed time is no more
				// than the receive timeout. With 60000 ms that is up to 121 checks, about 60.5 s,
				// and a zero timeout still sleeps once.
				do
				{
					if (tcpListener.Pending())
						break;

					Thread.Sleep(acceptPendingCheckInterval);
					waitTime += acceptPendingCheckInterval;
				}
				while (waitTime <= receiveTimeout);

				// Client connection wasn't made within the timeout, so throw an exception.
				if (!tcpListener.Pending())
				{
					string reason = "Timed out after " + receiveTimeout + " ms awaiting incoming data connection";
					Ftp.Trace(reason);
					throw new FtpException(reason);
				}

				tcpClient = tcpListener.AcceptTcpClient();
				tcpClient.SendTimeout = sendTimeout;
				tcpClient.ReceiveTimeout = receiveTimeout;
				tcpClient.SendBufferSize = sendBufferSize;
				tcpClient.ReceiveBufferSize = receiveBufferSize;
				tcpClient.LingerState = new LingerOption(true, sendTimeout/1000);

				if (Ftp.TraceEnabled)
					Ftp.Trace("Accepted connection to data port " + tcpListener.LocalEndpoint);
			}
			catch (Exception exception)
			{
				string reason = "Accepting connection to data port failed - " + exception.ToString();
				Ftp.Trace(reason);
				
				if (exception is SocketException)
				{
					SocketException socketException = (SocketException)exception;
					Ftp.Trace("Socket error code - " + socketException.ErrorCode);
				}
				
				tcpClient = null;
				throw new FtpException(reason, exception);
			}
			finally
			{
				// The listener is always stopped after one accept attempt, whether it succeeded or
				// not, so only one data connection is taken per Listen.
				if (tcpListener != null)
				{
					tcpListener.Stop();
					tcpListener = null;
				}
			}
		}

		/// <summary>
		/// Close the TCP connection.
		/// </summary>
		public void Disconnect()
		{
			// Safe to call repeatedly; a second call returns here without tracing.
			if ((tcpListener == null) && (tcpClient == null))
				return;

			Ftp.Trace("Disconnecting from data port");

			try
			{
				if (tcpListener != null)
					tcpListener.Stop();
			}
			catch (Exception exception)
			{
				Ftp.Trace("Error disconnecting from data port - " + exception.ToString());
			}

			try
			{
				// The stream and the client are closed in separate try blocks so a failure in one
				// still lets the other close, and the fields are always cleared.
				if (tcpClient != null && tcpClient.GetStream() != null)
					tcpClient.GetStream().Close();
			}
			catch (Exception exception)
			{
				Ftp.Trace("Error disconnecting from data port - " + exception.ToString());
			}

			try
			{
				if (tcpClient != null)
					tcpClient.Close();
			}
			catch (Exception exception)
			{
				Ftp.Trace("Error disconnecting from data port - " + exception.ToString());
			}
			
			tcpListener = null;
			tcpClient = null;
			
			Ftp.Trace("Disconnected from data port");
		}

		public void Send(Stream dataStream)
		{
			if (tcpClient == null)
			{
				string reason = "Cannot send data as not connected";
				Ftp.Trace(reason);
				throw new FtpException(reason);			
			}
			
			try
			{
				long totalBytesSent = 0;
				// Progress is reported as zero before any data moves, after each chunk, and once
				// more at the end. For a 70000-byte upload with 32768-byte reads that gives 0,
				// 32768, 65536, 70000, 70000.
				OnDataTransferred(totalBytesSent);

				NetworkStream networkStream = tcpClient.GetStream();
				byte[] buffer = new byte[tcpClient.SendBufferSize];
			
				while (true)
				{
					int bytesRead = dataStream.Read(buffer, 0, buffer.Length);
				    
					if (bytesRead == 0)
					{
						Ftp.Trace("No more data bytes to send");
						break;
					}

					networkStream.Write(buffer, 0, bytesRead);
					// Each chunk is flushed so that the progress count follows bytes handed to the
					// socket rather than bytes still buffered.
					networkStream.Flush();

					totalBytesSent += bytesRead;
					OnDataTransferred(totalBytesSent);

					if (Ftp.TraceEnabled)
						Ftp.Trace("Sent " + bytesRead + " data bytes (total sent is " + totalBytesSent + " bytes)");
				}

				OnDataTransferred(totalBytesSent);
			}
			catch (Exception exception)
			{
				string reason = "Send data failed - " + exception.ToString();
				Ftp.Trace(reason);
				
				if (tcpClient != null)
				{
					if (exception is SocketException)
					{
						SocketException socketException = (SocketException)exception;
						Ftp.Trace("Socket error code - " + socketException.ErrorCode);
					}
				}
				else
				{
					reason = "Cannot send data as not connected";
					Ftp.Trace(reason);
				}
				
				throw new FtpException(reason, exception);			
			}
		}

		public void Receive(Stream dataStream)
		{
			if (tcpClient == null)
			{
				string reason = "Cannot receive data as not connected";
				Ftp.Trace(reason);
				throw new FtpException(reason);			
			}
			
			try
			{
				long totalBytesReceived = 0;
				OnDataTransferred(totalBytesReceived);
				
				NetworkStream networkStream = tcpClient.GetStream();
				byte[] buffer = new byte[tcpClient.ReceiveBufferSize];
			
				while (true)
				{
					// A read of zero means the server closed the data connection, which in FTP
					// marks the end of the file.
					int bytesRead = networkStream.Read(buffer, 0, buffer.Length);
				    
					if (bytesRead == 0)
					{
						Ftp.Trace("No more data bytes to receive");
						break;
					}
				
					dataStream.Write(buffer, 0, bytesRead);
					dataStream.Flush();

					totalBytesReceived += bytesRead;
					OnDataTransferred(totalBytesReceived);

					if (Ftp.TraceEnabled)
						Ftp.Trace("Received " + bytesRead + " data bytes (total received is " + totalBytesReceived + " bytes)");
				}

				OnDataTransferred(totalBytesReceived);
			}
			catch (Exception exception)
			{
				string reason = "Receive data failed - " + exception.ToString();
				Ftp.Trace(reason);
				
				if (tcpClient != null)
				{
					if (exception is SocketException)
					{
						SocketException socketException = (SocketException)exception;
						Ftp.Trace("Socket error code - " + socketException.ErrorCode);
					}
				}
				else
				{
					reason = "Cannot receive data as not connected";
					Ftp.Trace(reason);
				}
				
				throw new FtpException(reason, exception);			
			}
		}

		private void OnDataTransferred(long bytesTransferred)
		{
			if (DataTransferred != null)
			{
				if (synchronizingObject != null)
				{
					// With a synchronizing object, handlers run asynchronously on its thread, so
					// they may see the counts after the transfer has moved on.
					synchronizingObject.BeginInvoke(DataTransferred, new object[] {this, new DataTransferredEventArgs(bytesTransferred)});
				}
				else
				{
					DataTransferred(this, new DataTransferredEventArgs(bytesTransferred));
				}
			}
		}
	}
}
