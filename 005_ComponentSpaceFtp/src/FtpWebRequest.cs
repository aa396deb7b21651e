using System;
using System.Net;
using System.Threading;
using System.IO;
using ComponentSpace.Ftp.Proxy;
using ComponentSpace.Ftp.Commands;

namespace ComponentSpace.Ftp
{
	/// <summary>
	///    <para>Implements a WebRequest for FTP URIs.</para>
	/// </summary>
    public class FtpWebRequest : WebRequest	
    {
		/// <summary>
		/// Anonymous login is used for any user name or password the credentials leave null.
		/// </summary>
		const string defaultUserName = "anonymous";
		const string defaultPassword = "password";
		const int defaultTimeout = 60000;

		public const string retrieveCommandType = "RETR";
		public const string storeCommandType = "STOR";

		public const string textContentType = "text";
		public const string imageContentType = "image";

		string method = retrieveCommandType;
		string contentType = imageContentType;
		Uri uri;
		int timeout = defaultTimeout;
		ICredentials credentials;
		FtpClient ftpClient;

		/// <summary>
		/// Only ftp: URIs are accepted; anything else fails immediately instead of at connect time.
		/// </summary>
		internal FtpWebRequest(Uri uri)
		{
			if (uri.Scheme != Uri.UriSchemeFtp)
			{
				string reason = "The URI " + uri + " isn't a valid FTP URI.";
				Ftp.Trace(reason);
				throw new FtpException(reason);
			}
			
			this.uri = uri;
		}

		private void Connect()
		{
			// Connect to the FTP server.
			ftpClient = new FtpClient();

			// Retrieve the name and password from the credentials.
			string userName = null;
			string password = null;

			if (credentials != null)
			{
				// GetCredential is called with a null authentication type, so the credentials must
				// answer for the URI alone.
				NetworkCredential networkCredentials = credentials.GetCredential(uri, null);
				if (networkCredentials != null)
				{
					userName = networkCredentials.UserName;
					password = networkCredentials.Password;
				}
			}
			
			// Use anonymous if credentials were not specified.
			if (userName == null)
				userName = defaultUserName;

			if (password == null)
				password = defaultPassword;
		
			// Set the timeouts.
			ftpClient.CommandSendTimeout = timeout;
			ftpClient.CommandReceiveTimeout = timeout;
			ftpClient.DataSendTimeout = timeout;
			ftpClient.DataReceiveTimeout = timeout;
			
			// The same timeout value governs command and data connections in both directions.
			ftpClient.Connect(uri.Host, uri.Port, userName, password);
		}

		private void InitiateUpload()
		{
			Connect();

			// Set the transfer mode.
			if (contentType == FtpWebRequest.textContentType)
			{
				ftpClient.RemoteFile.TransferMode = TransferMode.Ascii;
			}
			else
			{
				ftpClient.RemoteFile.TransferMode = TransferMode.Binary;
			}
			ftpClient.RemoteFile.SetTransferMode();

			// Open a data connection.
			ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);
				
			// Send the upload command.
			string remoteFilePath = uri.AbsolutePath;

			// With an empty path, STOU is sent instead of STOR so that the server picks the file
			// name.
			if (remoteFilePath != null && remoteFilePath.Length > 0)
			{
				StoreCommand storeCommand = new StoreCommand();
				storeCommand.PathName = remoteFilePath;
				ftpClient.FtpCommandConnection.Send(storeCommand);
			}
			else
			{
				StoreUniqueCommand storeUniqueCommand = new StoreUniqueCommand();
				ftpClient.FtpCommandConnection.Send(storeUniqueCommand);
			}
			
			// Wait for a preliminary reply.
			FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

			// Server must return a positive preliminary reply to indicate the client may send the file.
			if (!reply.IsPositivePreliminaryReply())
			{
				string reason = "Failed to upload - " + reply.ToString();
				Ftp.Trace(reason);
				throw new FtpException(reason, reply);
			}

			// The client should now accept the data connection.
			ftpClient.FtpDataConnection.Accept();
		}
		
		private void CompleteUpload()
		{
			try
			{
				// A failure to close the data connection is held back so that the server's
				// completion reply is still read and reported first.
				Exception disconnectDataConnectionException = null;

				// Disconnect the data connection.
				try
				{
					// Closing the data connection is what tells the server the upload is complete,
					// so it must happen before waiting for the final reply.
					ftpClient.FtpDataConnection.Disconnect();
				}
				catch (Exception exception)
				{
					disconnectDataConnectionException = exception;
				}

				// Wait for the file transfer complete reply.
				FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

				if (!reply.IsPositiveCompletionReply())
				{
					string reason = "Failed to upload - " + reply.ToString();
					Ftp.Trace(reason);
					throw new FtpException(reason, reply);
				}

				// Rethrow an exception if it occurred when disconnecting the data connection.
				if (disconnectDataConnectionException != null)
					throw disconnectDataConnectionException;
			}
			finally
			{
				// Disconnect the command connection and abort the data connection.
				ftpClient.Disconnect();
			}
		}
		
		private void InitiateDownload()
		{
			Connect();

			// Set the transfer mode.
			if (contentType == FtpWebRequest.textContentType)
			{
				ftpClient.RemoteFile.TransferMode = TransferMode.Ascii;
			}
			else
			{
				ftpClient.RemoteFile.TransferMode = TransferMode.Binary;
			}
			ftpClient.RemoteFile.SetTransferMode();

			// Open a data connection.
			ftpClient.FtpCommandConnection.OpenDataConnection(ftpClient.FtpDataConnection, ftpClient.DataConnectionType);
				
			// Send the download command.
			RetrieveCommand retrieveCommand = new RetrieveCommand();
			retrieveCommand.PathName = uri.AbsolutePath;
			ftpClient.FtpCommandConnection.Send(retrieveCommand);
			
			// Wait for a preliminary reply.
			FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

			// Server must return a positive preliminary reply to indicate it will send a file.
			if (!reply.IsPositivePreliminaryReply())
			{
				string reason = "Failed to download - " + reply.ToString();
				Ftp.Trace(reason);
				throw new FtpException(reason, reply);
			}

			// The client should now accept the data connection.
			ftpClient.FtpDataConnection.Accept();
		}

		internal FtpClient FtpClient
		{
			get {return ftpClient;}
		}

		public override string ContentType
        {
			get {return contentType;}
			set {contentType = value;}
		}

        public override string Method
        {
			get {return method;}

			set
			{
				// Only RETR and STOR are allowed; any other method name throws.
				if ((value != retrieveCommandType) && (value != storeCommandType))
				{
					string reason = "The method name " + value + " is invalid.";
					Ftp.Trace(reason);
					throw new FtpException(reason);
				}

				method = value;
			}
		}

		public override ICredentials Credentials
        {
			get {return credentials;}
			set {credentials = value;}
		}

        public override Uri RequestUri
        {
			get {return uri;}
		}

		public override int Timeout
        {
			get
			{return timeout;}
			
			set
			{timeout = value;}
		}

        public override Stream GetRequestStream()
        {
			try
			{
				// For a download the stream returned here is the incoming data stream, so both
				// directions start their transfer in this method.
				if (method == FtpWebRequest.storeCommandType)
				{
					// Initiate the upload.
					InitiateUpload();
				}
				else if (method == FtpWebRequest.retrieveCommandType)
				{
					// Initiate the download.
					InitiateDownload();
				}
				
				// In listen mode this is the connection the server opened; the caller writes the
				// file to it for STOR.
				return ftpClient.FtpDataConnection.Stream;
			}
			catch (Exception exception)
			{
				// A failed request closes its session: command and data connections.
				if (ftpClient != null)
					ftpClient.Disconnect();
				throw new WebException(exception.Message, exception);
			}
		}

        public override WebResponse GetResponse()
        {
			try
			{
				// A download is completed in FtpWebResponse.Close instead of here, because the
				// caller reads the response stream first.
				if (method == FtpWebRequest.storeCommandType)
				{
					// Complete the upload.
					CompleteUpload();
				}
				
				return new FtpWebResponse(this);
			}
			catch (Exception exception)
			{
				throw new WebException(exception.Message, exception);
			}
		}

        public override IAsyncResult BeginGetRequestStream(AsyncCallback callback, object state)
        {
			GetRequestStreamCallback getRequestStreamCallback = new GetRequestStreamCallback(GetRequestStream);
			return getRequestStreamCallback.BeginInvoke(callback, state);
		}

		public override Stream EndGetRequestStream(IAsyncResult asyncResult)
		{
			// The IAsyncResult must be the one returned by BeginGetRequestStream; a result from
			// any other source fails this cast.
			GetRequestStreamCallback getRequestStreamCallback = (GetRequestStreamCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			return getRequestStreamCallback.EndInvoke(asyncResult);
		}

        public override IAsyncResult BeginGetResponse(AsyncCallback callback, object state)
        {
			GetResponseCallback getResponseCallback = new GetResponseCallback(GetResponse);
			return getResponseCallback.BeginInvoke(callback, state);
		}

		public override WebResponse EndGetResponse(IAsyncResult asyncResult)
		{
			GetResponseCallback getResponseCallback = (GetResponseCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			return getResponseCallback.EndInvoke(asyncResult);
		}
	    
	    private delegate Stream GetRequestStreamCallback();
		private delegate WebResponse GetResponseCallback();
	}
}
