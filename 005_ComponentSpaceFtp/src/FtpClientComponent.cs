using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.IO;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Design-time component that wraps an FTP client.
	/// </summary>
	[ToolboxBitmap(typeof(Bitmap))]
	public class FtpClientComponent : Component
	{
		/// <summary>
		/// The wrapped client is created in the constructor and owned by this component. Dispose
		/// releases it, so a reference taken through the FtpClient property must not be used
		/// afterwards.
		/// </summary>
		FtpClient		ftpClient;

		/// <summary>
		/// Address, port and credentials are only stored here. They reach the client when Connect
		/// or BeginConnect runs, so changing them does not affect a session that is already open.
		/// </summary>
		string			serverAddress;
		/// <summary>
		/// This must stay equal to the DefaultValue attribute on Port. The designer compares
		/// the two to decide whether the value needs serializing.
		/// </summary>
		int				port = FtpCommandConnection.defaultCommandPort;
		string			userName;
		string			password;
		/// <summary>
		/// This must stay equal to the DefaultValue(TransferMode.Ascii) attribute. It is applied to
		/// RemoteFile only by the synchronous Connect.
		/// </summary>
		TransferMode	transferMode = TransferMode.Ascii;

		/// <summary>
		/// Connect completed event.
		/// </summary>
		[Description("The connection operation has completed.")]
		public event FtpOperationCompletedEventHandler ConnectCompleted;

		/// <summary>
		/// Command trace event.
		/// </summary>
		[Description("The command trace entry has been written.")]
		public event CommandTracedEventHandler CommandTraced;

		/// <summary>
		/// Data transferred event.
		/// </summary>
		[Description("Data has been transferred.")]
		public event DataTransferredEventHandler DataTransferred;

		/// <summary>
		/// Upload completed event.
		/// </summary>
		[Description("The upload operation has completed.")]
		public event FtpOperationCompletedEventHandler UploadCompleted;

		/// <summary>
		/// Download completed event.
		/// </summary>
		[Description("The download operation has completed.")]
		public event FtpOperationCompletedEventHandler DownloadCompleted;

		/// <summary>
		/// Abort completed event.
		/// </summary>
		[Description("The abort operation has completed.")]
		public event FtpOperationCompletedEventHandler AbortCompleted;

		/// <summary>
		/// FTP client component constructor.
		/// </summary>
		public FtpClientComponent()
		{
			//
			// Create the FTP client object and wire-up event handlers.
			//
			ftpClient = new FtpClient();

			// Upload, download and progress events come from RemoteFile, not from the client
			// itself. Each handler re-raises the event on this component so it can be wired in the
			// designer.
			ftpClient.ConnectCompleted			+= new FtpOperationCompletedEventHandler(OnConnectCompleted);
			ftpClient.CommandTraced				+= new CommandTracedEventHandler(OnCommandTraced);
			ftpClient.RemoteFile.DataTransferred+= new DataTransferredEventHandler(OnDataTransferred);
			ftpClient.RemoteFile.UploadCompleted+= new FtpOperationCompletedEventHandler(OnUploadCompleted);
			ftpClient.RemoteFile.DownloadCompleted+= new FtpOperationCompletedEventHandler(OnDownloadCompleted);
			ftpClient.AbortCompleted			+= new FtpOperationCompletedEventHandler(OnAbortCompleted);
		}

		#region Disposable Pattern Implementation

		/// <summary>
		/// Dispose of the FTP client.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				// Removing with a new delegate instance works because delegates compare equal when
				// target and method match. Without these lines the client would keep this
				// component reachable through its invocation lists.
				ftpClient.ConnectCompleted			-= new FtpOperationCompletedEventHandler(OnConnectCompleted);
				ftpClient.CommandTraced				-= new CommandTracedEventHandler(OnCommandTraced);
				ftpClient.RemoteFile.DataTransferred-= new DataTransferredEventHandler(OnDataTransferred);
				ftpClient.RemoteFile.UploadCompleted-= new FtpOperationCompletedEventHandler(OnUploadCompleted);
				ftpClient.RemoteFile.DownloadCompleted-= new FtpOperationCompletedEventHandler(OnDownloadCompleted);											 
				ftpClient.AbortCompleted			-= new FtpOperationCompletedEventHandler(OnAbortCompleted);
				
				// The client is disposed only on the explicit path. During finalization it may
				// already have been finalized, so it is left alone.
				ftpClient.Dispose();
			}
			base.Dispose(disposing);
		}

		#endregion

		#region Command connection

		/// <summary>
		/// The FTP server address (eg. 207.46.133.140 or ftp.microsoft.com).
		/// </summary>
		[
		Category("Command Connection"),
		Description("The FTP server address (eg. 207.46.133.140 or ftp.microsoft.com).")
		]
		public string ServerAddress
		{
			set
			{
				serverAddress = value;
			}

			get
			{
				return serverAddress;
			}
		}

		/// <summary>
		/// The FTP server port number (eg. 21).
		/// </summary>
		[
		Category("Command Connection"),
		Description("The FTP server port number (eg. 21)."),
		DefaultValue(FtpCommandConnection.defaultCommandPort)
		]
		public int Port
		{
			set
			{
				port = value;
			}

			get
			{
				return port;
			}
		}

		/// <summary>
		/// The user name (eg. Anonymous).
		/// </summary>
		[
		Category("Command Connection"),
		Description("The user name (eg. Anonymous).")
		]
		public string UserName
		{
			set
			{
				userName = value;
			}

			get
			{
				return userName;
			}
		}

		/// <summary>
		/// The password (normally your email address for an anonymous user).
		/// </summary>
		[
		Category("Command Connection"),
		Description("The password (normally your email address for an anonymous user).")
		]
		public string Password
		{
			set
			{
				password = value;
			}

			get
			{
				return password;
			}
		}

		#endregion

		#region Data connection

		/// <summary>
		/// The data connection type - PORT, PASV or automatic.
		/// </summary>
		[
		Category("Data Connection"),
		Description("The data connection type - PORT, PASV or automatic."),
		DefaultValue(DataConnectionType.Auto)
		]
		public DataConnectionType DataConnectionType
		{
			set
			{
				// Data connection type, timeouts and the synchronizing object are forwarded
				// straight to the client. Unlike the command connection fields above, they apply
				// immediately.
				ftpClient.DataConnectionType = value;
			}

			get
			{
				return ftpClient.DataConnectionType;
			}
		}

		/// <summary>
		/// The data transfer mode - ASCII or binary.
		/// </summary>
		[
		Category("Data Connection"),
		Description("The data transfer mode - ASCII or binary."),
		DefaultValue(TransferMode.Ascii)
		]
		public TransferMode TransferMode
		{
			set
			{
				transferMode = value;
			}

			get
			{
				return transferMode;
			}
		}
		
		#endregion

		#region Timeouts

		/// <summary>
		/// The number of milliseconds to wait for the command request to be sent to the server.
		/// </summary>
		[
		Category("Timeouts"),
		Description("The number of milliseconds to wait for the command request to be sent to the server."),
		DefaultValue(60000)
		]
		public int CommandSendTimeout
		{
			set
			{
				// Timeout values are in milliseconds. The default of 60000 means 60 seconds.
				ftpClient.CommandSendTimeout = value;
			}

			get
			{
				return ftpClient.CommandSendTimeout;
			}
		}

		/// <summary>
		/// The number of milliseconds to wait for the command response from the server.
		/// </summary>
		[
		Category("Timeouts"),
		Description("The number of milliseconds to wait for the command response from the server."),
		DefaultValue(60000)
		]
		public int CommandReceiveTimeout
		{
			set
			{
				ftpClient.CommandReceiveTimeout = value;
			}

			get
			{
				return ftpClient.CommandReceiveTimeout;
			}
		}

		/// <summary>
		/// The number of milliseconds to wait for the data request to be sent to the server.
		/// </summary>
		[
		Category("Timeouts"),
		Description("The number of milliseconds to wait for the data request to be sent to the server."),
		DefaultValue(60000)
		]
		public int DataSendTimeout
		{
			set
			{
				ftpClient.DataSendTimeout = value;
			}

			get
			{
				return ftpClient.DataSendTimeout;
			}
		}

		/// <summary>
		/// The number of milliseconds to wait for the data response from the server.
		/// </summary>
		[
		Category("Timeouts"),
		Description("The number of milliseconds to wait for the data response from the server."),
		DefaultValue(60000)
		]
		public int DataReceiveTimeout
		{
			set
			{
				ftpClient.DataReceiveTimeout = value;
			}

			get
			{
				return ftpClient.DataReceiveTimeout;
			}
		}

		/// <summary>
		/// The object used to marshal the event handler calls that are issued as a 
		/// result of FTP events.
		/// </summary>
		[
		Description("The object used to marshal the event handler calls as a result of FTP events."),
		DefaultValue(null)
		]
		public ISynchronizeInvoke SynchronizingObject
		{
			set
			{
				// When set, events are marshalled through this object; the command connection uses
				// BeginInvoke for its trace events. When null, handlers run on whichever thread
				// raises the event.
				ftpClient.SynchronizingObject = value;
			}

			get
			{
				return ftpClient.SynchronizingObject;
			}
		}
		
		#endregion

		#region Properties

		/// <summary>
		/// Is the client connected to a server?
		/// </summary>
		[Browsable(false)]
		public bool Connected
		{
			get
			{
				// This reflects only the client's own state and does not probe the server.
				return ftpClient.Connected;
			}
		}

		/// <summary>
		/// Get access to the FTP client.
		/// </summary>
		[Browsable(false)]
		public FtpClient FtpClient
		{
			get
			{
				return ftpClient;
			}
		}

		#endregion

		#region Methods
		
		/// <summary>
		/// Connect to the FTP server.
		/// </summary>
		public void Connect()
		{
			// The transfer mode is set after the login. If Connect throws, RemoteFile keeps its
			// previous mode.
			ftpClient.Connect(serverAddress, port, userName, password);
			// Only this synchronous path copies TransferMode. The BeginConnect overloads leave
			// RemoteFile's mode unchanged.
			ftpClient.RemoteFile.TransferMode = transferMode;
		}

		/// <summary>
		/// Disconnect from the FTP server.
		/// </summary>
		public void Disconnect()
		{
			ftpClient.Disconnect();
		}
		
		/// <summary>
		/// Upload the specified local file to the remote server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the local file to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the file on the remote server.</param>
		/// <returns>The reply from the server after the client side PORT connection has closed.</returns>
		public string Upload(string sourcePathName, string destinationPathName)
		{
			return ftpClient.RemoteFile.Upload(sourcePathName, destinationPathName);
		}

		/// <summary>
		/// Upload the specified local data to the remote server.
		/// </summary>
		/// <param name="sourceData">The source data to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the data on the remote server.</param>
		/// <returns>The reply from the server after the client side PORT connection has closed.</returns>
		public string Upload(Stream sourceData, string destinationPathName)
		{
			return ftpClient.RemoteFile.Upload(sourceData, destinationPathName);
		}

		/// <summary>
		/// Download the specified remote file to the specified local file.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the remote file.</param>
		/// <param name="destinationPathName">The local destination pathname used to store the file.</param>
		public void Download(string sourcePathName, string destinationPathName)
		{
			ftpClient.RemoteFile.Download(sourcePathName, destinationPathName);
		}

		/// <summary>
		/// Download the specified remote file.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the remote file.</param>
		/// <param name="destinationData">The destination data.</param>
		public void Download(string sourcePathName, Stream destinationData)
		{
			ftpClient.RemoteFile.Download(sourcePathName, destinationData);
		}

		/// <summary>
		/// Abort any current operation.
		/// </summary>
		public void Abort()
		{
			ftpClient.Abort();
		}

		#endregion
		
		#region Asynchronous methods

		//
		// Asynchronous methods.
		//

		// Connect

		/// <summary>
		/// Begin an asynchronous connect to the server.
		/// </summary>
		/// <returns>An IAsyncResult that references the asynchronous connect.</returns>
		public IAsyncResult BeginConnect()
		{
			// The server settings are read at call time. Changing them before EndConnect does not
			// affect this attempt, and TransferMode is not applied here.
			return ftpClient.BeginConnect(serverAddress, port, userName, password);
		}

		/// <summary>
		/// Begin an asynchronous connect to the server.
		/// </summary>
		/// <param name="stateObject">An object containing information about the connect request.</param>
		/// <returns>An IAsyncResult that references the asynchronous connect.</returns>
		public IAsyncResult BeginConnect(Object stateObject)
		{
			return ftpClient.BeginConnect(serverAddress, port, userName, password, stateObject);
		}

		/// <summary>
		/// Begin an asynchronous connect to the server.
		/// </summary>
		/// <param name="stateObject">An object containing information about the connect request.</param>
		/// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation is complete.</param>
		/// <returns>An IAsyncResult that references the asynchronous connect.</returns>
		public IAsyncResult BeginConnect(Object stateObject, AsyncCallback asyncCallback)
		{
			return ftpClient.BeginConnect(serverAddress, port, userName, password, stateObject, asyncCallback);
		}

		/// <summary>
		/// Handles the end of an asynchronous connect request.
		/// </summary>
		/// <param name="asyncResult">An IAsyncResult that references an asynchronous connect.</param>
		public void EndConnect(IAsyncResult asyncResult)
		{
			// EndConnect must receive the IAsyncResult returned by one of the BeginConnect
			// overloads.
			ftpClient.EndConnect(asyncResult);
		}

		// Upload

		/// <summary>
		/// Begin an asynchronous upload to the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the local file to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the file on the server.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName)
		{
			return ftpClient.RemoteFile.BeginUpload(sourcePathName, destinationPathName);
		}

		/// <summary>
		/// Begin an asynchronous upload to the server.
		/// </summary>
		/// <param name="sourceData">The source data to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the data on the server.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(Stream sourceData, string destinationPathName)
		{
			return ftpClient.RemoteFile.BeginUpload(sourceData, destinationPathName);
		}

		/// <summary>
		/// Begin an asynchronous upload to the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the local file to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the file on the server.</param>
		/// <param name="stateObject">An object containing information about the upload request.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName, Object stateObject)
		{
			return ftpClient.RemoteFile.BeginUpload(sourcePathName, destinationPathName, stateObject);
		}

		/// <summary>
		/// Begin an asynchronous upload to the server.
		/// </summary>
		/// <param name="sourceData">The source data to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the data on the server.</param>
		/// <param name="stateObject">An object containing information about the upload request.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(Stream sourceData, string destinationPathName, Object stateObject)
		{
			return ftpClient.RemoteFile.BeginUpload(sourceData, destinationPathName, stateObject);
		}

		/// <summary>
		/// Begin an asynchronous upload to the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the local file to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the file on the server.</param>
		/// <param name="stateObject">An object containing information about the upload request.</param>
		/// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation is complete.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName, Object stateObject, AsyncCallback asyncCallback)
		{
			return ftpClient.RemoteFile.BeginUpload(sourcePathName, destinationPathName, stateObject, asyncCallback);
		}

		/// <summary>
		/// Begin an asynchronous upload to the server.
		/// </summary>
		/// <param name="sourceData">The source data to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname used to store the data on the server.</param>
		/// <param name="stateObject">An object containing information about the upload request.</param>
		/// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation is complete.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(Stream sourceData, string destinationPathName, Object stateObject, AsyncCallback asyncCallback)
		{
			return ftpClient.RemoteFile.BeginUpload(sourceData, destinationPathName, stateObject, asyncCallback);
		}

		/// <summary>
		/// Handles the end of an asynchronous upload request.
		/// </summary>
		/// <param name="asyncResult">An IAsyncResult that references an asynchronous upload.</param>
		/// <returns>The reply from the server after the client side PORT connection has closed.</returns>
		public string EndUpload(IAsyncResult asyncResult)
		{
			// The reply string from the upload is only available through EndUpload.
			return ftpClient.RemoteFile.EndUpload(asyncResult);
		}

		// Download

		/// <summary>
		/// Begin an asynchronous download from the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the file to be transferred.</param>
		/// <param name="destinationPathName">The destinationpathname of the local file to be stored.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName)
		{
			return ftpClient.RemoteFile.BeginDownload(sourcePathName, destinationPathName);
		}

		/// <summary>
		/// Begin an asynchronous download from the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the file to be transferred.</param>
		/// <param name="destinationData">The destination data.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, Stream destinationData)
		{
			return ftpClient.RemoteFile.BeginDownload(sourcePathName, destinationData);
		}

		/// <summary>
		/// Begin an asynchronous download from the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the file to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname of the local file to be stored.</param>
		/// <param name="stateObject">An object containing information about the download request.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName, Object stateObject)
		{
			return ftpClient.RemoteFile.BeginDownload(sourcePathName, destinationPathName, stateObject);
		}

		/// <summary>
		/// Begin an asynchronous download from the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the file to be transferred.</param>
		/// <param name="destinationData">The destination data.</param>
		/// <param name="stateObject">An object containing information about the download request.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, Stream destinationData, Object stateObject)
		{
			return ftpClient.RemoteFile.BeginDownload(sourcePathName, destinationData, stateObject);
		}

		/// <summary>
		/// Begin an asynchronous download from the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the file to be transferred.</param>
		/// <param name="destinationPathName">The destination pathname of the local file to be stored.</param>
		/// <param name="stateObject">An object containing information about the download request.</param>
		/// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation is complete.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName, Object stateObject, AsyncCallback asyncCallback)
		{
			return ftpClient.RemoteFile.BeginDownload(sourcePathName, destinationPathName, stateObject, asyncCallback);
		}

		/// <summary>
		/// Begin an asynchronous download from the server.
		/// </summary>
		/// <param name="sourcePathName">The source pathname of the file to be transferred.</param>
		/// <param name="destinationData">The destination data.</param>
		/// <param name="stateObject">An object containing information about the download request.</param>
		/// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation is complete.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, Stream destinationData, Object stateObject, AsyncCallback asyncCallback)
		{
			return ftpClient.RemoteFile.BeginDownload(sourcePathName, destinationData, stateObject, asyncCallback);
		}

		/// <summary>
		/// Handles the end of an asynchronous download request.
		/// </summary>
		/// <param name="asyncResult">An IAsyncResult that references an asynchronous download.</param>
		public void EndDownload(IAsyncResult asyncResult)
		{
			ftpClient.RemoteFile.EndDownload(asyncResult);
		}

		// Abort

		/// <summary>
		/// Begin an asynchronous abort.
		/// </summary>
		/// <returns>An IAsyncResult that references the asynchronous abort.</returns>
		public IAsyncResult BeginAbort()
		{
			return ftpClient.BeginAbort();
		}

		/// <summary>
		/// Begin an asynchronous abort.
		/// </summary>
		/// <param name="stateObject">An object containing information about the abort request.</param>
		/// <returns>An IAsyncResult that references the asynchronous abort.</returns>
		public IAsyncResult BeginAbort(Object stateObject)
		{
			return ftpClient.BeginAbort(stateObject);
		}

		/// <summary>
		/// Begin an asynchronous abort.
		/// </summary>
		/// <param name="stateObject">An object containing information about the abort request.</param>
		/// <param name="asyncCallback">An AsyncCallback delegate that references the method to invoke when the operation is complete.</param>
		/// <returns>An IAsyncResult that references the asynchronous abort</returns>
		public IAsyncResult BeginAbort(Object stateObject, AsyncCallback asyncCallback)
		{
			return ftpClient.BeginAbort(stateObject, asyncCallback);
		}

		/// <summary>
		/// Handles the end of an asynchronous abort request.
		/// </summary>
		/// <param name="asyncResult">An IAsyncResult that references an asynchronous abort.</param>
		public void EndAbort(IAsyncResult asyncResult)
		{
			ftpClient.EndAbort(asyncResult);
		}
		
		#endregion
				
		#region Event handlers
		
		/// <summary>
		/// Handle the event if the connect completes.
		/// </summary>
		private void OnConnectCompleted(object sender, FtpOperationCompletedEventArgs e)
		{
			//
			// Forward the event to the component's user.
			//
			if (ConnectCompleted != null)
			{
				// The original sender is passed on, so handlers see the FtpClient or its
				// RemoteFile as sender, not this component.
				ConnectCompleted(sender, e);
			}
		}

		/// <summary>
		/// Handle the command trace entry event.
		/// </summary>
		private void OnCommandTraced(object sender, CommandTracedEventArgs e)
		{
			//
			// Forward the event to the component's user.
			//				
			if (CommandTraced != null)
			{
				// Trace events may arrive on a background thread unless SynchronizingObject is
				// set.
				CommandTraced(sender, e);
			}
		}

		/// <summary>
		/// Handle the data transferred event.
		/// </summary>
		private void OnDataTransferred(object sender, DataTransferredEventArgs e)
		{
			//
			// Forward the event to the component's user.
			//				
			if (DataTransferred != null)
			{
				// This is raised repeatedly during a transfer. Handlers should be quick because
				// they may run on the transfer thread.
				DataTransferred(sender, e);
			}
		}

		/// <summary>
		/// Handle the event if the upload completes.
		/// </summary>
		private void OnUploadCompleted(object sender, FtpOperationCompletedEventArgs e)
		{
			//
			// Forward the event to the component's user.
			//					
			if (UploadCompleted != null)
			{
				UploadCompleted(sender, e);
			}
		}

		/// <summary>
		/// Handle the event if the download completes.
		/// </summary>
		private void OnDownloadCompleted(object sender, FtpOperationCompletedEventArgs e)
		{
			//
			// Forward the event to the component's user.
			//					
			if (DownloadCompleted != null)
			{
				DownloadCompleted(sender, e);
			}
		}

		/// <summary>
		/// Handle the event if the abort completes.
		/// </summary>
		private void OnAbortCompleted(object sender, FtpOperationCompletedEventArgs e)
		{
			//
			// Forward the event to the component's user.
			//					
			if (AbortCompleted != null)
			{
				AbortCompleted(sender, e);
			}
		}				

		#endregion
	}
}
