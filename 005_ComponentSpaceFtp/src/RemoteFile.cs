namespace ComponentSpace.Ftp
{
	using System;
	using System.IO;
	using System.Net.Sockets;
	using System.Text;
	using System.Text.RegularExpressions;
	using ComponentSpace.Ftp.Commands;

	/// <summary>
	///  Implements remote file operations.
	/// </summary>
	public class RemoteFile
	{
		/// <summary>
		/// Initial capacity of the in-memory listing buffer. The stream grows past it as needed.
		/// </summary>
		private const int receiveBufferSize = 32768;
		private const int fileBufferSize = 32768;

		/// <summary>
		/// Default is ASCII. Binary content needs TransferMode set to Binary, or line-ending
		/// translation may alter it.
		/// </summary>
		private TransferMode transferMode = TransferMode.Ascii;
		private FtpClient ftpClient;
		private bool useRemoteFileTime;
		private FtpOperationCompletedEventHandler renameCompletedEvent;
		private FtpOperationCompletedEventHandler deleteCompletedEvent;
		private FtpOperationCompletedEventHandler appendCompletedEvent;
		private FtpOperationCompletedEventHandler uploadCompletedEvent;
		private FtpOperationCompletedEventHandler restartUploadCompletedEvent;
		private FtpOperationCompletedEventHandler downloadCompletedEvent;
		private FtpOperationCompletedEventHandler restartDownloadCompletedEvent;
		private FtpOperationCompletedEventHandler listCompletedEvent;
		private FtpOperationCompletedEventHandler getModificationTimeCompletedEvent;
		private DataTransferredEventHandler dataTransferredEvent;

		#region Internal Methods

		/// <summary>
		/// Construct an instance of the remote file operations.
		/// </summary>
		/// <param name="ftpClient">Ftp client object.</param>
		internal RemoteFile(FtpClient ftpClient)
		{
			this.ftpClient = ftpClient;
			// Progress from every transfer on the client's data connection is forwarded through
			// this object's DataTransferred event.
			this.ftpClient.FtpDataConnection.DataTransferred += new DataTransferredEventHandler(OnDataTransferred);
		}
		#endregion

		#region Delegates

		private delegate void RenameCallback(string oldPathName, string newPathName);
		private delegate void DeleteCallback(string pathName);
		private delegate void AppendCallback(Stream sourceData, string destinationPathName, bool autoCloseStream);
		private delegate string UploadCallback(Stream sourceData, string destinationPathName, bool autoCloseStream);
		private delegate void RestartUploadCallback(Stream sourceData, string destinationPathName, long restartMarker, bool autoCloseStream);
		private delegate void DownloadCallback(string sourcePathName, Stream destinationData, bool autoCloseStream);
		private delegate void RestartDownloadCallback(string sourcePathName, Stream destinationData, long restartMarker, bool autoCloseStream);
		private delegate string ListCallback(string pathName);
		private delegate DateTime GetModificationTimeCallback(string pathName);
		#endregion

		# region Events

		/// <summary>
		/// The rename completed event is raised when an asynchronous rename operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler RenameCompleted
		{
			add {renameCompletedEvent += value;}
			remove {renameCompletedEvent -= value;}
		}

		/// <summary>
		/// The delete completed event is raised when an asynchronous delete operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler DeleteCompleted
		{
			add {deleteCompletedEvent += value;}
			remove {deleteCompletedEvent -= value;}
		}

		/// <summary>
		/// The append completed event is raised when an asynchronous append operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler AppendCompleted
		{
			add {appendCompletedEvent += value;}
			remove {appendCompletedEvent -= value;}
		}

		/// <summary>
		/// The upload completed event is raised when an asynchronous upload operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler UploadCompleted
		{
			add {uploadCompletedEvent += value;}
			remove {uploadCompletedEvent -= value;}
		}

		/// <summary>
		/// The restart upload completed event is raised when an asynchronous restart upload operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler RestartUploadCompleted
		{
			add {restartUploadCompletedEvent += value;}
			remove {restartUploadCompletedEvent -= value;}
		}

		/// <summary>
		/// The download completed event is raised when an asynchronous download operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler DownloadCompleted
		{
			add {downloadCompletedEvent += value;}
			remove {downloadCompletedEvent -= value;}
		}

		/// <summary>
		/// The restart download completed event is raised when an asynchronous restart download operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler RestartDownloadCompleted
		{
			add {restartDownloadCompletedEvent += value;}
			remove {restartDownloadCompletedEvent -= value;}
		}

		/// <summary>
		/// The list completed event is raised when an asynchronous list operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler ListCompleted
		{
			add {listCompletedEvent += value;}
			remove {listCompletedEvent -= value;}
		}

		/// <summary>
		/// The get modification time completed event is raised when an asynchronous get modification time operation completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler GetModificationTimeCompleted
		{
			add {getModificationTimeCompletedEvent += value;}
			remove {getModificationTimeCompletedEvent -= value;}
		}

		/// <summary>
		/// The data transferred event is raised as data is transferred to inform of the progress of a transfer.
		/// </summary>
		public event DataTransferredEventHandler DataTransferred
		{
			add {dataTransferredEvent += value;}
			remove {dataTransferredEvent -= value;}
		}
		#endregion
		#region Public Properties

		/// <summary>
		/// Gets or sets the transfer mode used for file transfers.
		/// </summary>
		public TransferMode TransferMode
		{
			get {return(transferMode);}
			set {transferMode = value;}
		}

		/// <summary>
		/// Gets or sets a value indicating whether the remote file time is used to set the local file time after download.
		/// </summary>
		public bool UseRemoteFileTime
		{
			get {return(useRemoteFileTime);}
			set {useRemoteFileTime = value;}
		}

		#endregion

		#region Rename Methods

		/// <summary>
		/// Rename a remote file.
		/// </summary>
		/// <param name="oldPathName">Remote path and name of the file to be renamed.</param>
		/// <param name="newPathName">New remote path and name.</param>
		public void Rename(string oldPathName, string newPathName)
		{
			RenameFromCommand renameFromCommand = new RenameFromCommand();
			renameFromCommand.PathName = oldPathName;

			ftpClient.FtpCommandConnection.Send(renameFromCommand);

			FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

			// RNFR must get an intermediate 3xx reply before RNTO is sent. A 2xx reply is treated
			// as failure.
			if (!ftpCommandReply.IsPositiveIntermediateReply())
			{
				string message = "Failed to rename file - " + ftpCommandReply.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, ftpCommandReply);
			}

			RenameToCommand renameToCommand = new RenameToCommand();
			renameToCommand.PathName = newPathName;

			ftpClient.FtpCommandConnection.Send(renameToCommand);

			ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

			if (!ftpCommandReply.IsPositiveCompletionReply())
			{
				string message = "Failed to rename file - " + ftpCommandReply.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, ftpCommandReply);
			}
		}
		#endregion

		#region Delete Methods

		/// <summary>
		/// Delete a file on the remote machine.
		/// </summary>
		/// <param name="pathName">Remote file to be deleted.</param>
		public void Delete(string pathName)
		{
			DeleteCommand deleteCommand = new DeleteCommand();
			deleteCommand.PathName = pathName;
			
			ftpClient.FtpCommandConnection.Send(deleteCommand);

			FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

			if (!ftpCommandReply.IsPositiveCompletionReply())
			{
				string message = "Failed to delete file - " + ftpCommandReply.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, ftpCommandReply);
			}
		}
		#endregion

		#region Append Methods

		/// <summary>
		/// Append a local file to a remote file.
		/// </summary>
		/// <param name="sourcePathName">Local file to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		public void Append(string sourcePathName, string destinationPathName)
		{
			// The using block closes the file here, after Append has already closed it when
			// autoCloseStream is true.
			using (Stream sourceData = OpenFileStream(sourcePathName, true))
			{
				Append(sourceData, destinationPathName, true);
			}
		}

		/// <summary>
		/// Append data to a remote file.
		/// </summary>
		/// <param name="sourceData">Data to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		public void Append(Stream sourceData, string destinationPathName)
		{
			// The caller's stream is not closed and is read from its current position.
			Append(sourceData, destinationPathName, false);
		}
		#endregion

		#region Upload Methods

		/// <summary>
		/// Upload a local file to an existing or new remote file.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data. If null, an unique file name is used.</param>
		/// <returns>Remote file written. May be an unique file name if this was request.</returns>
		/// <remarks>If the remote file exists, it is overwritten.</remarks>
		public string Upload(string sourcePathName, string destinationPathName)
		{
			using (Stream sourceData = OpenFileStream(sourcePathName, true))
			{
				return(Upload(sourceData, destinationPathName, true));
			}
		}

		/// <summary>
		/// Upload data to an existing or new remote file.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data. If null, an unique file name is used.</param>
		/// <returns>Remote file written. May be an unique file name if this was request.</returns>
		/// <remarks>If the remote file exists, it is overwritten.</remarks>
		public string Upload(Stream sourceData, string destinationPathName)
		{
			// The caller's stream is not closed and is read from its current position.
			return(Upload(sourceData, destinationPathName, false));
		}
		#endregion

		#region Restart Upload Methods

		/// <summary>
		/// Resume uploading a local file to a remote file from the position indicated by the restart marker.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		public void RestartUpload(string sourcePathName, string destinationPathName, long restartMarker)
		{
			using (Stream sourceData = OpenFileStream(sourcePathName, true))
			{
				RestartUpload(sourceData, destinationPathName, restartMarker, true);
			}
		}

		/// <summary>
		/// Resume uploading data to a remote file from the position indicated by the restart marker.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		public void RestartUpload(Stream sourceData, string destinationPathName, long restartMarker)
		{
			RestartUpload(sourceData, destinationPathName, restartMarker, false);
		}
		#endregion

		#region Download Methods

		/// <summary>
		/// Download a remote file to a local file.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be download.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		public void Download(string sourcePathName, string destinationPathName)
		{
			using (Stream destinationData = OpenFileStream(destinationPathName, false))
			{
				Download(sourcePathName, destinationData, true);
			}

			// Applied only after the using block has closed the file, so the times set are not
			// overwritten by the final write and close.
			if (useRemoteFileTime)
			{
				SetLocalFileTimeToRemoteFileTime(sourcePathName, destinationPathName);
			}
		}

		/// <summary>
		/// Download a remote file to a stream.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be download.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		public void Download(string sourcePathName, Stream destinationData)
		{
			Download(sourcePathName, destinationData, false);
		}
		#endregion

		#region Restart Download Methods

		/// <summary>
		/// Resume downloading a remote file to a local file from the position indicated by the restart marker.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		public void RestartDownload(string sourcePathName, string destinationPathName, long restartMarker)
		{
			using (Stream destinationData = OpenFileStream(destinationPathName, false, true))
			{
				RestartDownload(sourcePathName, destinationData, restartMarker, true);
			}

			// Applied only after the file is closed, as in Download.
			if (useRemoteFileTime)
			{
				SetLocalFileTimeToRemoteFileTime(sourcePathName, destinationPathName);
			}
		}

		/// <summary>
		/// Resume downloading a remote file to a stream from the position indicated by the restart marker.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		public void RestartDownload(string sourcePathName, Stream destinationData, long restartMarker)
		{
			RestartDownload(sourcePathName, destinationData, restartMarker, false);
		}
		#endregion

		#region List Methods

		/// <summary>
		/// List the contents of a directory.
		/// </summary>
		/// <param name="pathName">Remote directory to be listed.</param>
		/// <returns>Directory contents.</returns>
		public string List(string pathName)
		{
			// The listing is collected into memory over the data connection. The finally block
			// releases that connection whatever happens.
			try
			{
				ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);

				ListCommand listCommand = new ListCommand();
				listCommand.PathName = pathName;

				ftpClient.FtpCommandConnection.Send(listCommand);

				FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				// LIST must first answer with a 1xx preliminary reply. Only then is data sent on
				// the data connection.
				if (!ftpCommandReply.IsPositivePreliminaryReply())
				{
					string message = "Failed to list file - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				MemoryStream destinationData = new MemoryStream(receiveBufferSize);

				Exception savedException = null;

				try
				{
					ftpClient.FtpDataConnection.Accept();
					ftpClient.FtpDataConnection.Receive(destinationData);
					ftpClient.FtpDataConnection.Disconnect();
				}
				catch (Exception exception)
				{
					// Save the exception.
					savedException = exception;
				}

				// Rewound so the reader starts at the first received byte rather than at the end
				// of the stream.
				destinationData.Seek(0, SeekOrigin.Begin);

				// The listing is decoded as ASCII, so non-ASCII bytes in names do not come back as
				// the original characters.
				StreamReader streamReader = new StreamReader(destinationData, Encoding.ASCII);

				// Read the reply after having transferred the data.
				// This helps ensure correct FTP command/reply sequencing.
				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (!ftpCommandReply.IsPositiveCompletionReply())
				{
					string message = "Failed to list file - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				// A transfer error is reported only after the server's final reply has been
				// consumed, to keep command/reply pairs in step.
				if (savedException != null)
				{
					// Rethrow the exception.
					throw savedException;
				}

				// An empty directory or a missing target can give an empty string here rather than
				// an exception.
				return(streamReader.ReadToEnd());
			}
			finally
			{
				ftpClient.FtpDataConnection.Disconnect();
			}
		}
		#endregion

		#region Exists Method

		/// <summary>
		/// Check if a remote file exists.
		/// </summary>
		/// <param name="pathName">Remote file to check.</param>
		/// <returns>True if the remote file exists, false otherwise.</returns>
		public bool Exists(string pathName)
		{
			// Existence is judged by listing the path. Any failure, including a connection error,
			// yields false, and so does an empty listing.
			try
			{
				string listing = List(pathName);

				return (listing != null) && (listing.Length > 0);
			}
			catch (Exception)
			{
				return(false);
			}
		}
		#endregion

		#region GetModificationTime Method

		/// <summary>
		/// Return the modification time of a remote file.
		/// </summary>
		/// <param name="pathName">Remote file.</param>
		/// <returns>Modification time as universal time coordinated (UTC).</returns>
		public DateTime GetModificationTime(string pathName)
		{
			FileModificationTimeCommand fileModificationTimeCommand = new FileModificationTimeCommand();
			fileModificationTimeCommand.PathName = pathName;

			ftpClient.FtpCommandConnection.Send(fileModificationTimeCommand);

			FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

			if (!ftpCommandReply.IsPositiveCompletionReply())
			{
				string message = "Failed to get file modification time  - " + ftpCommandReply.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, ftpCommandReply);
			}

			// E.g. "19980324173102.788
			string reply = ftpCommandReply.Text.Trim();

			string yyyy;
			string MM;
			string dd;
			string hh;
			string mm;
			string ss;
			string fraction;

			try
			{
				yyyy = reply.Substring(0,4);
				MM = reply.Substring(4,2);
				dd = reply.Substring(6,2);
				hh = reply.Substring(8,2);
				mm = reply.Substring(10,2);
				ss = reply.Substring(12,2);
				// With no fraction, or a "." at position 14 with nothing after it, milliseconds
				// are zero.
				fraction = "0";
				if ((reply.Length > 15) && (reply[14] == '.'))
				{
					fraction = reply.Substring(15).PadRight(3, '0').Substring(0, 3);
				}

				// The fraction of a second is passed as milliseconds, its first three digits. A
				// reply shorter than 14 characters, or non-digit text throws, and the catch below
				// reports it as an FtpException.
				return(new DateTime(int.Parse(yyyy), int.Parse(MM), int.Parse(dd),
					int.Parse(hh), int.Parse(mm), int.Parse(ss), int.Parse(fraction)));
			}
			catch (Exception exception)
			{
				string message = "Failed to parse modification time " + reply + " - " + exception.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, exception);
			}
		}
		#endregion

		#region Asynchronous Methods

		#region Begin/End Rename Methods
		private void OnRenameCompleted(IAsyncResult asyncResult)
		{
			if (renameCompletedEvent != null)
			{
				// With a SynchronizingObject the handler is queued with BeginInvoke, for example
				// onto a Windows Forms UI thread. The worker thread does not wait for it to run.
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(renameCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					renameCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void RenameAsyncCallback(IAsyncResult asyncResult)
		{
			OnRenameCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous rename operation.
		/// </summary>
		/// <param name="oldPathName">Remote path and name of file to be renamed.</param>
		/// <param name="newPathName">New remote path and name.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRename(string oldPathName, string newPathName)
		{
			return(BeginRename(oldPathName, newPathName, null));
		}

		/// <summary>
		/// Begin an asynchronous rename operation.
		/// </summary>
		/// <param name="oldPathName">Remote path and name of file to be renamed.</param>
		/// <param name="newPathName">New remote path and name.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRename(string oldPathName, string newPathName, object stateObject)
		{
			return(BeginRename(oldPathName, newPathName, stateObject, new AsyncCallback(RenameAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous rename operation.
		/// </summary>
		/// <param name="oldPathName">Remote path and name of file to be renamed.</param>
		/// <param name="newPathName">New remote path and name.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRename(string oldPathName, string newPathName, object stateObject, AsyncCallback asyncCallback)
		{
			// Runs the synchronous method on a thread-pool thread through delegate BeginInvoke.
			// Exceptions surface from EndRename.
			RenameCallback renameCallback = new RenameCallback(Rename);
			return(renameCallback.BeginInvoke(oldPathName, newPathName, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous rename operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		public void EndRename(IAsyncResult asyncResult)
		{
			// The cast only holds for results returned by BeginRename. A result from another Begin
			// method or another source fails the cast.
			RenameCallback renameCallback = (RenameCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			renameCallback.EndInvoke(asyncResult);
		}
		#endregion

		#region Begin/End Delete Methods
		private void OnDeleteCompleted(IAsyncResult asyncResult)
		{
			if (deleteCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(deleteCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					deleteCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void DeleteAsyncCallback(IAsyncResult asyncResult)
		{
			OnDeleteCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous delete operation.
		/// </summary>
		/// <param name="pathName">Remote file to be deleted.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDelete(string pathName)
		{
			return(BeginDelete(pathName, null));
		}

		/// <summary>
		/// Begin an asynchronous delete operation.
		/// </summary>
		/// <param name="pathName">Remote file to be deleted.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDelete(string pathName, object stateObject)
		{
			return(BeginDelete(pathName, stateObject, new AsyncCallback(DeleteAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous delete operation.
		/// </summary>
		/// <param name="pathName">Remote file to be deleted.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDelete(string pathName, object stateObject, AsyncCallback asyncCallback)
		{
			DeleteCallback deleteCallback = new DeleteCallback(Delete);
			return(deleteCallback.BeginInvoke(pathName, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous delete operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		public void EndDelete(IAsyncResult asyncResult)
		{
			DeleteCallback deleteCallback = (DeleteCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			deleteCallback.EndInvoke(asyncResult);
		}
		#endregion
		#region Begin/End Append Methods

		private void OnAppendCompleted(IAsyncResult asyncResult)
		{
			if (appendCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(appendCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					appendCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void AppendAsyncCallback(IAsyncResult asyncResult)
		{
			OnAppendCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous append operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginAppend(string sourcePathName, string destinationPathName)
		{
			return(BeginAppend(sourcePathName, destinationPathName, null));
		}

		/// <summary>
		/// Begin an asynchronous append operation.
		/// </summary>
		/// <param name="sourceData">Data to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginAppend(Stream sourceData, string destinationPathName)
		{
			return(BeginAppend(sourceData, destinationPathName, null));
		}

		/// <summary>
		/// Begin an asynchronous append operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginAppend(string sourcePathName, string destinationPathName, object stateObject)
		{
			return(BeginAppend(sourcePathName, destinationPathName, stateObject, new AsyncCallback(AppendAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous append operation.
		/// </summary>
		/// <param name="sourceData">Data to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginAppend(Stream sourceData, string destinationPathName, object stateObject)
		{
			return(BeginAppend(sourceData, destinationPathName, stateObject, new AsyncCallback(AppendAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous append operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginAppend(string sourcePathName, string destinationPathName, object stateObject, AsyncCallback asyncCallback)
		{
			AppendCallback appendCallback = new AppendCallback(Append);
			// The file is opened on the calling thread, so an open error throws from BeginAppend
			// itself. The worker closes the stream because autoCloseStream is true.
			return(appendCallback.BeginInvoke(OpenFileStream(sourcePathName, true), destinationPathName, true, asyncCallback, stateObject));
		}

		/// <summary>
		/// Begin an asynchronous append operation.
		/// </summary>
		/// <param name="sourceData">Data to be appended.</param>
		/// <param name="destinationPathName">Remote file to to receive appended data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginAppend(Stream sourceData, string destinationPathName, object stateObject, AsyncCallback asyncCallback)
		{
			AppendCallback appendCallback = new AppendCallback(Append);
			// The caller keeps ownership of a supplied stream. It is left open after the append.
			return(appendCallback.BeginInvoke(sourceData, destinationPathName, false, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous append operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		public void EndAppend(IAsyncResult asyncResult)
		{
			AppendCallback appendCallback = (AppendCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			appendCallback.EndInvoke(asyncResult);
		}
		#endregion
		#region Begin/End Upload Methods
		private void OnUploadCompleted(IAsyncResult asyncResult)
		{
			if (uploadCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(uploadCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					uploadCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void UploadAsyncCallback(IAsyncResult asyncResult)
		{
			OnUploadCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous upload operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName)
		{
			return(BeginUpload(sourcePathName, destinationPathName, null));
		}

		/// <summary>
		/// Begin an asynchronous upload operation.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginUpload(Stream sourceData, string destinationPathName)
		{
			return(BeginUpload(sourceData, destinationPathName, null));
		}

		/// <summary>
		/// Begin an asynchronous upload operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName, object stateObject)
		{
			return(BeginUpload(sourcePathName, destinationPathName, stateObject, new AsyncCallback(UploadAsyncCallback)));
		}
		
		/// <summary>
		/// Begin an asynchronous upload operation.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginUpload(Stream sourceData, string destinationPathName, object stateObject)
		{
			return(BeginUpload(sourceData, destinationPathName, stateObject, new AsyncCallback(UploadAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous upload operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName, object stateObject, AsyncCallback asyncCallback)
		{
			UploadCallback uploadCallback = new UploadCallback(Upload);
			// The file is opened on the calling thread, so open errors throw here. The worker
			// closes the stream.
			return(uploadCallback.BeginInvoke(OpenFileStream(sourcePathName, true), destinationPathName, true, asyncCallback, stateObject));
		}

		/// <summary>
		/// Begin an asynchronous upload operation.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginUpload(Stream sourceData, string destinationPathName, object stateObject, AsyncCallback asyncCallback)
		{
			UploadCallback uploadCallback = new UploadCallback(Upload);
			return(uploadCallback.BeginInvoke(sourceData, destinationPathName, false, asyncCallback, stateObject));
		}
		
		/// <summary>
		/// End an asynchronous upload operation.
		/// </summary>
		/// <remarks>Returns the remote file written. May be an unique file name if this was requested.</remarks>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		public string EndUpload(IAsyncResult asyncResult)
		{
			UploadCallback uploadCallback = (UploadCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			// Returns the remote name, which is the server-chosen name when no destination was
			// given.
			return(uploadCallback.EndInvoke(asyncResult));
		}
		#endregion
		#region Begin/End Restart Upload Methods

		private void OnRestartUploadCompleted(IAsyncResult asyncResult)
		{
			if (restartUploadCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(restartUploadCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					restartUploadCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void RestartUploadAsyncCallback(IAsyncResult asyncResult)
		{
			OnRestartUploadCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous restart upload operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartUpload(string sourcePathName, string destinationPathName, long restartMarker)
		{
			return(BeginRestartUpload(sourcePathName, destinationPathName, restartMarker, null));
		}

		/// <summary>
		/// Begin an asynchronous restart upload operation.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartUpload(Stream sourceData, string destinationPathName, long restartMarker)
		{
			return(BeginRestartUpload(sourceData, destinationPathName, restartMarker, null));
		}

		/// <summary>
		/// Begin an asynchronous restart upload operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartUpload(string sourcePathName, string destinationPathName, long restartMarker, object stateObject)
		{
			return(BeginRestartUpload(sourcePathName, destinationPathName, restartMarker, stateObject, new AsyncCallback(RestartUploadAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous restart upload operation.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartUpload(Stream sourceData, string destinationPathName, long restartMarker, object stateObject)
		{
			return(BeginRestartUpload(sourceData, destinationPathName, restartMarker, stateObject, new AsyncCallback(RestartUploadAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous restart upload operation.
		/// </summary>
		/// <param name="sourcePathName">Local file to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartUpload(string sourcePathName, string destinationPathName, long restartMarker, object stateObject, AsyncCallback asyncCallback)
		{
			RestartUploadCallback restartUploadCallback = new RestartUploadCallback(RestartUpload);
			// The file is opened on the calling thread. The worker seeks to the marker and closes
			// the stream.
			return(restartUploadCallback.BeginInvoke(OpenFileStream(sourcePathName, true), destinationPathName, restartMarker, true, asyncCallback, stateObject));
		}

		/// <summary>
		/// Begin an asynchronous restart upload operation.
		/// </summary>
		/// <param name="sourceData">Data to be uploaded.</param>
		/// <param name="destinationPathName">Remote file to receive uploaded data.</param>
		/// <param name="restartMarker">Position to restart upload.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartUpload(Stream sourceData, string destinationPathName, long restartMarker, object stateObject, AsyncCallback asyncCallback)
		{
			RestartUploadCallback restartUploadCallback = new RestartUploadCallback(RestartUpload);
			return(restartUploadCallback.BeginInvoke(sourceData, destinationPathName, restartMarker, false, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous restart upload operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		public void EndRestartUpload(IAsyncResult asyncResult)
		{
			RestartUploadCallback restartUploadCallback = (RestartUploadCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			restartUploadCallback.EndInvoke(asyncResult);
		}
		#endregion
		#region Begin/End Download Methods

		private void OnDownloadCompleted(IAsyncResult asyncResult)
		{
			if (downloadCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(downloadCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					downloadCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void DownloadAsyncCallback(IAsyncResult asyncResult)
		{
			OnDownloadCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be download.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName)
		{
			return(BeginDownload(sourcePathName, destinationPathName, null));
		}

		/// <summary>
		/// Begin an asynchronous download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be download.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, Stream destinationData)
		{
			return(BeginDownload(sourcePathName, destinationData, null));
		}

		/// <summary>
		/// Begin an asynchronous download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName, object stateObject)
		{
			return(BeginDownload(sourcePathName, destinationPathName, stateObject, new AsyncCallback(DownloadAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be download.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, Stream destinationData, object stateObject)
		{
			return(BeginDownload(sourcePathName, destinationData, stateObject, new AsyncCallback(DownloadAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName, object stateObject, AsyncCallback asyncCallback)
		{
			DownloadCallback downloadCallback = new DownloadCallback(Download);
			// The local file is opened for write on the calling thread and closed by the worker.
			// This overload does not apply UseRemoteFileTime.
			return(downloadCallback.BeginInvoke(sourcePathName, OpenFileStream(destinationPathName, false), true, asyncCallback, stateObject));
		}

		/// <summary>
		/// Begin an asynchronous download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be download.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, Stream destinationData, object stateObject, AsyncCallback asyncCallback)
		{
			DownloadCallback downloadCallback = new DownloadCallback(Download);
			// The caller keeps ownership of the supplied stream. It is flushed but not closed.
			return(downloadCallback.BeginInvoke(sourcePathName, destinationData, false, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous download operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		public void EndDownload(IAsyncResult asyncResult)
		{
			DownloadCallback downloadCallback = (DownloadCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			downloadCallback.EndInvoke(asyncResult);
		}
		#endregion
		#region Begin/End Restart Download Methods

		private void OnRestartDownloadCompleted(IAsyncResult asyncResult)
		{
			if (restartDownloadCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(restartDownloadCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					restartDownloadCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void RestartDownloadAsyncCallback(IAsyncResult asyncResult)
		{
			OnRestartDownloadCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous restart download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartDownload(string sourcePathName, string destinationPathName, long restartMarker)
		{
			return(BeginRestartDownload(sourcePathName, destinationPathName, restartMarker, null));
		}

		/// <summary>
		/// Begin an asynchronous restart download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartDownload(string sourcePathName, Stream destinationData, long restartMarker)
		{
			return(BeginRestartDownload(sourcePathName, destinationData, restartMarker, null));
		}

		/// <summary>
		/// Begin an asynchronous restart download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartDownload(string sourcePathName, string destinationPathName, long restartMarker, object stateObject)
		{
			return(BeginRestartDownload(sourcePathName, destinationPathName, restartMarker, stateObject, new AsyncCallback(RestartDownloadAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous restart download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartDownload(string sourcePathName, Stream destinationData, long restartMarker, object stateObject)
		{
			return(BeginRestartDownload(sourcePathName, destinationData, restartMarker, stateObject, new AsyncCallback(RestartDownloadAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous restart download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationPathName">Local file to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartDownload(string sourcePathName, string destinationPathName, long restartMarker, object stateObject, AsyncCallback asyncCallback)
		{
			RestartDownloadCallback restartDownloadCallback = new RestartDownloadCallback(RestartDownload);
			// The local file is opened on the calling thread and closed by the worker. This
			// overload does not apply UseRemoteFileTime.
			return(restartDownloadCallback.BeginInvoke(sourcePathName, OpenFileStream(destinationPathName, false, true), restartMarker, true, asyncCallback, stateObject));
		}

		/// <summary>
		/// Begin an asynchronous restart download operation.
		/// </summary>
		/// <param name="sourcePathName">Remote file to be downloaded.</param>
		/// <param name="destinationData">Data stream to receive the downloaded data.</param>
		/// <param name="restartMarker">Position to restart download.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginRestartDownload(string sourcePathName, Stream destinationData, long restartMarker, object stateObject, AsyncCallback asyncCallback)
		{
			RestartDownloadCallback restartDownloadCallback = new RestartDownloadCallback(RestartDownload);
			// The caller's stream must be seekable, because writing starts at restartMarker.
			return(restartDownloadCallback.BeginInvoke(sourcePathName, destinationData, restartMarker, false, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous restart download operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		public void EndRestartDownload(IAsyncResult asyncResult)
		{
			RestartDownloadCallback restartDownloadCallback = (RestartDownloadCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			restartDownloadCallback.EndInvoke(asyncResult);
		}
		#endregion
		#region Begin/End List Methods

		private void OnListCompleted(IAsyncResult asyncResult)
		{
			if (listCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(listCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					listCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void ListAsyncCallback(IAsyncResult asyncResult)
		{
			OnListCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous list operation.
		/// </summary>
		/// <param name="pathName">Remote directory to be listed.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginList(string pathName)
		{
			return(BeginList(pathName, null));
		}

		/// <summary>
		/// Begin an asynchronous list operation.
		/// </summary>
		/// <param name="pathName">Remote directory to be listed.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginList(string pathName, object stateObject)
		{
			return(BeginList(pathName, stateObject, new AsyncCallback(ListAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous list operation.
		/// </summary>
		/// <param name="pathName">Remote directory to be listed.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginList(string pathName, object stateObject, AsyncCallback asyncCallback)
		{
			ListCallback listCallback = new ListCallback(List);
			return(listCallback.BeginInvoke(pathName, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous list operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		/// <returns>Directory contents.</returns>
		public string EndList(IAsyncResult asyncResult)
		{
			// The delegate result is obtained through EndInvoke. Exceptions from the listing are
			// rethrown here.
			ListCallback listCallback = (ListCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			return(listCallback.EndInvoke(asyncResult));
		}
		#endregion
		#region Begin/End GetModificationTime Methods

		private void OnGetModificationTimeCompleted(IAsyncResult asyncResult)
		{
			if (getModificationTimeCompletedEvent != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// Raise the event using the event's sync object.
					ftpClient.SynchronizingObject.BeginInvoke(getModificationTimeCompletedEvent, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					// Raise the event.
					getModificationTimeCompletedEvent(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void GetModificationTimeAsyncCallback(IAsyncResult asyncResult)
		{
			OnGetModificationTimeCompleted(asyncResult);
		}

		/// <summary>
		/// Begin an asynchronous get modification time operation.
		/// </summary>
		/// <param name="pathName">Remote file.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginGetModificationTime(string pathName)
		{
			return(BeginGetModificationTime(pathName, null));
		}

		/// <summary>
		/// Begin an asynchronous get modification time operation.
		/// </summary>
		/// <param name="pathName">Remote file.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginGetModificationTime(string pathName, object stateObject)
		{
			return(BeginGetModificationTime(pathName, stateObject, new AsyncCallback(GetModificationTimeAsyncCallback)));
		}

		/// <summary>
		/// Begin an asynchronous get modification time operation.
		/// </summary>
		/// <param name="pathName">Remote file.</param>
		/// <param name="stateObject">User-supplied state object.</param>
		/// <param name="asyncCallback">User-supplied callback.</param>
		/// <returns>IAsyncResult object.</returns>
		public IAsyncResult BeginGetModificationTime(string pathName, object stateObject, AsyncCallback asyncCallback)
		{
			GetModificationTimeCallback getModificationTimeCallback = new GetModificationTimeCallback(GetModificationTime);
			return(getModificationTimeCallback.BeginInvoke(pathName, asyncCallback, stateObject));
		}

		/// <summary>
		/// End an asynchronous get modification time  operation.
		/// </summary>
		/// <param name="asyncResult">IAsyncResult object returned from asynchronous call.</param>
		/// <returns>Modification time as universal time coordinated (UTC).</returns>
		public DateTime EndGetModificationTime(IAsyncResult asyncResult)
		{
			// Any parse failure in GetModificationTime is rethrown here as an FtpException.
			GetModificationTimeCallback getModificationTimeCallback = (GetModificationTimeCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			return(getModificationTimeCallback.EndInvoke(asyncResult));
		}
		#endregion
		#endregion
		#region Support Methods

		/// <summary>
		/// Sent before every transfer so the current TransferMode value applies even if it was
		/// changed since the last operation.
		/// </summary>
		internal void SetTransferMode()
		{
			TypeCommand typeCommand = new TypeCommand();

			// Ascii maps to type A and Binary to type I. Any other enum value leaves the command's
			// type code at its default.
			switch (transferMode)
			{
				case TransferMode.Ascii:
					typeCommand.TypeCode = TypeCommand.asciiTypeCode;
					break;

				case TransferMode.Binary:
					typeCommand.TypeCode = TypeCommand.imageTypeCode;
					break;
			}

			ftpClient.FtpCommandConnection.Send(typeCommand);

			FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

			if (!ftpCommandReply.IsPositiveCompletionReply())
			{
				string message = "Set transfer mode failed - " + ftpCommandReply.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, ftpCommandReply);
			}
		}

		/// <summary>
		/// Source files are opened for read and destination files for write. Both are buffered at
		/// fileBufferSize. Open failures are wrapped in an FtpException that carries the file name.
		/// </summary>
		private Stream OpenFileStream(string fileName, bool readOnly, bool restart = false)
		{
			try
			{
				if (readOnly)
				{
					return(new BufferedStream(File.OpenRead(fileName), fileBufferSize));
				}
				else
				{
					// A download starts from an empty file; a restart download keeps the existing
					// content before its marker.
					return(new BufferedStream(File.Open(fileName, restart ? FileMode.OpenOrCreate : FileMode.Create, FileAccess.Write), fileBufferSize));
				}
			}
			catch (Exception exception)
			{
				string message = "Failed to open file " + fileName + " - " + exception.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, exception);
			}
		}

		/// <summary>
		/// Shared body for all append overloads. The order is TYPE, open the data connection, APPE,
		/// a preliminary reply, the data transfer, then the final reply. The stream is closed here
		/// only when autoCloseStream is true, i.e. when this class opened it.
		/// </summary>
		private void Append(Stream sourceData, string destinationPathName, bool autoCloseStream)
		{
			try
			{
				SetTransferMode();

				ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);
				
				AppendCommand appendCommand = new AppendCommand();
				appendCommand.PathName = destinationPathName;
				
				ftpClient.FtpCommandConnection.Send(appendCommand);

				FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (!ftpCommandReply.IsPositivePreliminaryReply())
				{
					string message = "Failed to append - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				// A data-transfer failure is held back so the final reply on the command
				// connection is still read. Otherwise that reply would be taken as the answer to
				// the next command.
				Exception savedException = null;

				try
				{
					ftpClient.FtpDataConnection.Accept();
					ftpClient.FtpDataConnection.Send(sourceData);
					ftpClient.FtpDataConnection.Disconnect();
				}
				catch (Exception exception)
				{
					// Save the exception.
					savedException = exception;
				}

				// Read the reply after having transferred the data.
				// This helps ensure correct FTP command/reply sequencing.
				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				// A positive intermediate reply after the transfer is not final, so one more reply
				// is read before the completion check.
				if (ftpCommandReply.IsPositiveIntermediateReply())
				{
					ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				}

				if (!ftpCommandReply.IsPositiveCompletionReply())
				{
					string message = "Failed to append - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				// A negative server reply takes precedence. The saved transfer exception is thrown
				// only when the server reported completion.
				if (savedException != null)
				{
					// Rethrow the exception.
					throw savedException;
				}
			}
			finally
			{
				// Runs on every exit path, so the data connection is released even when a reply
				// check throws before the transfer.
				ftpClient.FtpDataConnection.Disconnect();

				if (autoCloseStream)
				{
					sourceData.Close();
				}
			}
		}

		/// <summary>
		/// Returns the remote name actually written. It is the supplied name, or the name the
		/// server reports when the name is null or empty.
		/// </summary>
		private string Upload(Stream sourceData, string destinationPathName, bool autoCloseStream)
		{
			try
			{
				SetTransferMode();

				ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);
				
				// A null or empty name selects the server's unique-name store instead of a named
				// store.
				if ((destinationPathName != null) && (destinationPathName.Length > 0))
				{
					// Store using the supplied file name.
					StoreCommand storeCommand = new StoreCommand();
					storeCommand.PathName = destinationPathName;
				
					ftpClient.FtpCommandConnection.Send(storeCommand);
				}
				else
				{
					// Store using an unique file name.
					StoreUniqueCommand storeUniqueCommand = new StoreUniqueCommand();
				
					ftpClient.FtpCommandConnection.Send(storeUniqueCommand);
				}

				FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (!ftpCommandReply.IsPositivePreliminaryReply())
				{
					string message = "Failed to upload - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				// The unique name exists only in the preliminary reply text, so it must be read
				// before the data transfer. For the example reply below, the name returned is
				// "hk2of2_iis.log".
				if ((destinationPathName == null) || (destinationPathName.Length == 0))
				{
					// Get the unique destination pathname.
					// E.g. "150 FILE: hk2of2_iis.log"

					Regex regex = new Regex(@"(?<=FILE: ).+");
					Match match = regex.Match(ftpCommandReply.Text);
					
					// Without the "FILE: " marker the unique name is unknown. The upload is
					// abandoned before any data is sent.
					if (!match.Success)
					{
						string message = "Failed to receive unique remote file name - " + ftpCommandReply.ToString();
						Ftp.Trace(message);
						throw new FtpException(message, ftpCommandReply);
					}

					destinationPathName = match.Value.Trim();
				}

				Exception savedException = null;

				try
				{
					ftpClient.FtpDataConnection.Accept();
					ftpClient.FtpDataConnection.Send(sourceData);
					ftpClient.FtpDataConnection.Disconnect();
				}
				catch (Exception exception)
				{
					// Save the exception.
					savedException = exception;
				}

				// Read the reply after having transferred the data.
				// This helps ensure correct FTP command/reply sequencing.
				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (ftpCommandReply.IsPositiveIntermediateReply())
				{
					ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				}

				if (!ftpCommandReply.IsPositiveCompletionReply())
				{
					string message = "Failed to upload - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				if (savedException != null)
				{
					// Rethrow the exception.
					throw savedException;
				}

				return(destinationPathName);
			}
			finally
			{
				ftpClient.FtpDataConnection.Disconnect();

				if (autoCloseStream)
				{
					sourceData.Close();
				}
			}
		}

		private void Download(string sourcePathName, Stream destinationData, bool autoCloseStream)
		{
			try
			{
				SetTransferMode();

				ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);
				
				RetrieveCommand retrieveCommand = new RetrieveCommand();
				retrieveCommand.PathName = sourcePathName;
				
				ftpClient.FtpCommandConnection.Send(retrieveCommand);

				FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (!ftpCommandReply.IsPositivePreliminaryReply())
				{
					string message = "Failed to download - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				Exception savedException = null;

				try
				{
					ftpClient.FtpDataConnection.Accept();
					ftpClient.FtpDataConnection.Receive(destinationData);
					ftpClient.FtpDataConnection.Disconnect();
				}
				catch (Exception exception)
				{
					// Save the exception.
					savedException = exception;
				}

				// Flushed before the final reply is read so buffered data reaches the destination
				// even if the reply check then throws.
				destinationData.Flush();
				
				// Read the reply after having transferred the data.
				// This helps ensure correct FTP command/reply sequencing.
				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (ftpCommandReply.IsPositiveIntermediateReply())
				{
					ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				}

				if (!ftpCommandReply.IsPositiveCompletionReply())
				{
					string message = "Failed to download - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				if (savedException != null)
				{
					// Rethrow the exception.
					throw savedException;
				}
			}
			finally
			{
				ftpClient.FtpDataConnection.Disconnect();

				if (autoCloseStream)
				{
					destinationData.Close();
				}
			}
		}

		/// <summary>
		/// A restart store is two commands. REST must get an intermediate reply before STOR is
		/// sent, and the server then writes from the marker onward.
		/// </summary>
		private void RestartUpload(Stream sourceData, string destinationPathName, long restartMarker, bool autoCloseStream)
		{
			try
			{
				SetTransferMode();

				ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);
				
				RestartCommand restartCommand = new RestartCommand();
				restartCommand.Marker = restartMarker;
		
				ftpClient.FtpCommandConnection.Send(restartCommand);
				
				FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				
				// REST is accepted with a 3xx reply, not 2xx. Any other reply stops the upload
				// before STOR is sent.
				if (!ftpCommandReply.IsPositiveIntermediateReply())
				{
					string message = "Failed to restart upload - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				StoreCommand storeCommand = new StoreCommand();
				storeCommand.PathName = destinationPathName;
				
				ftpClient.FtpCommandConnection.Send(storeCommand);
				
				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				
				if (!ftpCommandReply.IsPositivePreliminaryReply())
				{
					string message = "Failed to restart upload - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				Exception savedException = null;

				try
				{
					// The local stream is positioned at the marker so the bytes sent line up with
					// the server's offset. With a marker of 1000, sending starts at byte 1000 of
					// the source. A non-seekable stream throws here, and that error is deferred
					// like any transfer error.
					sourceData.Seek(restartMarker, SeekOrigin.Begin);

					ftpClient.FtpDataConnection.Accept();
					ftpClient.FtpDataConnection.Send(sourceData);
					ftpClient.FtpDataConnection.Disconnect();
				}
				catch (Exception exception)
				{
					// Save the exception.
					savedException = exception;
				}

				// Read the reply after having transferred the data.
				// This helps ensure correct FTP command/reply sequencing.
				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (ftpCommandReply.IsPositiveIntermediateReply())
				{
					ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				}

				if (!ftpCommandReply.IsPositiveCompletionReply())
				{
					string message = "Failed to restart upload - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				if (savedException != null)
				{
					// Rethrow the exception.
					throw savedException;
				}
			}
			finally
			{
				ftpClient.FtpDataConnection.Disconnect();

				if (autoCloseStream)
				{
					sourceData.Close();
				}
			}
		}

		/// <summary>
		/// Mirrors RestartUpload for RETR. Received bytes are written from the marker position in
		/// the destination stream.
		/// </summary>
		private void RestartDownload(string sourcePathName, Stream destinationData, long restartMarker, bool autoCloseStream)
		{
			try
			{
				SetTransferMode();

				ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);
				
				RestartCommand restartCommand = new RestartCommand();
				restartCommand.Marker = restartMarker;
		
				ftpClient.FtpCommandConnection.Send(restartCommand);
				
				FtpCommandReply ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				
				if (!ftpCommandReply.IsPositiveIntermediateReply())
				{
					string message = "Failed to restart download - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				RetrieveCommand retrieveCommand = new RetrieveCommand();
				retrieveCommand.PathName = sourcePathName;

				ftpClient.FtpCommandConnection.Send(retrieveCommand);

				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (!ftpCommandReply.IsPositivePreliminaryReply())
				{
					string message = "Failed to restart download - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				Exception savedException = null;

				try
				{
					// Writing starts at the marker, so the bytes already held before it are kept.
					// The path overloads open the file without truncating it, so an earlier
					// partial download stays in place.
					destinationData.Seek(restartMarker, SeekOrigin.Begin);
					
					ftpClient.FtpDataConnection.Accept();
					ftpClient.FtpDataConnection.Receive(destinationData);
					ftpClient.FtpDataConnection.Disconnect();
				}
				catch (Exception exception)
				{
					// Save the exception.
					savedException = exception;
				}
				
				// Flushed before the final reply is read so buffered data reaches the destination
				// even if the reply check then throws.
				destinationData.Flush();

				// Read the reply after having transferred the data.
				// This helps ensure correct FTP command/reply sequencing.
				ftpCommandReply = ftpClient.FtpCommandConnection.Receive();

				if (ftpCommandReply.IsPositiveIntermediateReply())
				{
					ftpCommandReply = ftpClient.FtpCommandConnection.Receive();
				}

				if (!ftpCommandReply.IsPositiveCompletionReply())
				{
					string message = "Failed to restart download - " + ftpCommandReply.ToString();
					Ftp.Trace(message);
					throw new FtpException(message, ftpCommandReply);
				}

				if (savedException != null)
				{
					// Rethrow the exception.
					throw savedException;
				}
			}
			finally
			{
				ftpClient.FtpDataConnection.Disconnect();

				if (autoCloseStream)
				{
					destinationData.Close();
				}
			}
		}

		/// <summary>
		/// Relays progress from the shared data connection. The sender is passed on unchanged, so
		/// handlers see the data connection, not this object. These events are raised on the
		/// transferring thread, not through SynchronizingObject.
		/// </summary>
		private void OnDataTransferred(object sender, DataTransferredEventArgs e)
		{
			// Raise the event.
			if (dataTransferredEvent != null)
			{
				dataTransferredEvent(sender, e);
			}
		}
		#endregion
		#region File Time Support Methods

		/// <summary>
		/// Set the specified file's creation, last write and  last access times.
		/// </summary>
		/// <param name="fileName">File to be changed.</param>
		/// <param name="dateTime">New time in locale time format.</param>
		private void SetFileTime(string fileName, DateTime dateTime)
		{
			try
			{
				if (Ftp.TraceEnabled)
				{
					Ftp.Trace("Setting file time for " + fileName + " to " + dateTime.ToString());
				}

				File.SetCreationTime(fileName, dateTime);
				File.SetLastWriteTime(fileName, dateTime);
				File.SetLastAccessTime(fileName, dateTime);
			}
			catch (Exception exception)
			{
				string message = "Failed to set time for file " + fileName + " - " + exception.ToString();
				Ftp.Trace(message);
				throw new FtpException(message, exception);
			}
		}

		/// <summary>
		/// The time comes from a LIST of the single file parsed as one directory entry, not from
		/// the modification-time command. Its precision is whatever the listing format gives.
		/// </summary>
		private DateTime GetRemoteFileTime(string remoteFileName)
		{
			string directoryListItemText = List(remoteFileName);
			DirectoryListItem directoryListItem = DirectoryListParser.ParseDirectoryListItem(directoryListItemText);
			DateTime remoteFileTime = directoryListItem.DateTime;

			if (Ftp.TraceEnabled)
			{
				Ftp.Trace("Remote file time is " + remoteFileTime.ToString());
			}

			return(remoteFileTime);
		}

		private void SetLocalFileTimeToRemoteFileTime(string sourcePathName, string destinationPathName)
		{
			SetFileTime(destinationPathName, GetRemoteFileTime(sourcePathName));
		}
		#endregion
	}
}
