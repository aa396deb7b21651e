using System;
using System.Net;
using System.IO;
using ComponentSpace.Ftp.Commands;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// The response to an FtpWebRequest.
	/// </summary>
	public class FtpWebResponse : WebResponse
	{
		FtpWebRequest ftpWebRequest;

		/// <summary>
		/// Used internally to construct an instance.
		/// </summary>
		internal FtpWebResponse(FtpWebRequest ftpWebRequest)
		{
			this.ftpWebRequest = ftpWebRequest;
		}
		
		public void Dispose()
		{
			// Disconnects without reading the completion reply, unlike Close.
			ftpWebRequest.FtpClient.Disconnect();
		}

		public override void Close()
		{
			try
			{
				// Only a download needs completion here; uploads were completed in GetResponse.
				if (ftpWebRequest.Method == FtpWebRequest.retrieveCommandType)
					CompleteDownload();
			}
			catch (Exception exception)
			{
				throw new WebException(exception.Message, exception);
			}
			finally
			{
				// Disconnect the command connection and abort the data connection.
				ftpWebRequest.FtpClient.Disconnect();
			}
		}

        public override Stream GetResponseStream()
        {
			return ftpWebRequest.FtpClient.FtpDataConnection.Stream;
		}

		private void CompleteDownload()
		{
			Exception disconnectDataConnectionException = null;

			// Disconnect the data connection.
			try
			{
				ftpWebRequest.FtpClient.FtpDataConnection.Disconnect();
			}
			catch (Exception exception)
			{
				disconnectDataConnectionException = exception;
			}

			// Wait for the file transfer complete reply.
			FtpCommandReply reply = ftpWebRequest.FtpClient.FtpCommandConnection.Receive();

			if (!reply.IsPositiveCompletionReply())
			{
				string reason = "Failed to download - " + reply.ToString();
				Ftp.Trace(reason);
				throw new FtpException(reason, reply);
			}

			// Rethrow an exception if it occurred when disconnecting the data connection.
			if (disconnectDataConnectionException != null)
				throw disconnectDataConnectionException;
		}
	}
}
