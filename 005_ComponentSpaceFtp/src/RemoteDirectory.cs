/*
 * Runs FTP directory operations over the command connection of the FtpClient passed to the
 * constructor. Each synchronous method builds a command, sends it, reads one reply and, if the
 * reply is negative, traces it and throws an FtpException that carries the reply. List and Exists
 * also open a data connection first, expect a preliminary reply, read the listing in ASCII while
 * raising ListLineAvailable for each line, and then read the final completion reply. Begin/End
 * pairs run the synchronous methods through delegate BeginInvoke, and the default callbacks raise
 * the matching Completed event, marshalled through the client's SynchronizingObject when one is
 * set.
 */
using System;
using System.Collections;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.Remoting.Messaging;
using System.Text;
using System.Text.RegularExpressions;

using ComponentSpace.Ftp.Commands;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// This class provides access to a remote directory via FTP.
	/// </summary>
    public class RemoteDirectory
    {
        #region Instance Variables
        /// <summary>
        /// Set once by the constructor; every operation uses its command connection, data
        /// connection, data connection type and synchronizing object.
        /// </summary>
        private FtpClient ftpClient;
		#endregion

        #region Constructors
        /// <summary>
        /// Internal, so only code in this assembly can create an instance bound to a client.
        /// </summary>
        internal RemoteDirectory(FtpClient ftpClient)
        {
            this.ftpClient = ftpClient;
        }
        #endregion

        #region Events
        /// <summary>
        /// These Completed events are raised only by the default asynchronous callbacks, not by the
        /// synchronous methods or by Begin calls that supply their own callback.
        /// </summary>
        public event FtpOperationCompletedEventHandler ChangeCompleted;
		public event FtpOperationCompletedEventHandler ChangeToParentCompleted;
		public event FtpOperationCompletedEventHandler RemoveCompleted;
		public event FtpOperationCompletedEventHandler MakeCompleted;
		public event FtpOperationCompletedEventHandler GetCurrentCompleted;
		/// <summary>
		/// Raised once per listing line by both List and Exists, including their synchronous calls.
		/// </summary>
		public event ListLineAvailableEventHandler ListLineAvailable;
        public event FtpOperationCompletedEventHandler ListCompleted;
        #endregion

		#region Methods
        /// <summary>
        /// Sends the path in a change-working-directory command and reads exactly one reply, so the
        /// next command on the connection receives its own reply.
        /// </summary>
        public void Change(string pathName)
        {
            ChangeWorkingDirectoryCommand command = new ChangeWorkingDirectoryCommand();
            command.PathName = pathName;

            ftpClient.FtpCommandConnection.Send(command);

            FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

            // Any reply other than a positive completion is traced and turned into an FtpException
            // that keeps the reply for the caller.
            if (!reply.IsPositiveCompletionReply())
            {
				string message = "Change working directory failed - " + reply.ToString();
 
				Ftp.Trace(message);

				throw new FtpException(message, reply);
            }
        }

		/// <summary>
		/// Same send, receive and check pattern as Change, but the command takes no path.
		/// </summary>
		public void ChangeToParent()
        {
            ChangeToParentDirectoryCommand command = new ChangeToParentDirectoryCommand();

            ftpClient.FtpCommandConnection.Send(command);

            FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

            if (!reply.IsPositiveCompletionReply())
            {
				string message = "Change to parent directory failed - " + reply.ToString();
 
				Ftp.Trace(message);

				throw new FtpException(message, reply);
            }
        }

        /// <summary>
        /// Sends a remove-directory command for the path; a negative reply is traced and thrown
        /// like in Change.
        /// </summary>
        public void Remove(string pathName)
        {
            RemoveDirectoryCommand command = new RemoveDirectoryCommand();
            command.PathName = pathName;

            ftpClient.FtpCommandConnection.Send(command);

            FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

            if (!reply.IsPositiveCompletionReply())
            {
				string message = "Remove directory failed - " + reply.ToString();
 
				Ftp.Trace(message);

				throw new FtpException(message, reply);
            }
        }

        /// <summary>
        /// Sends a make-directory command for the path; a negative reply is traced and thrown like
        /// in Change.
        /// </summary>
        public void Make(string pathName)
        {
            MakeDirectoryCommand command = new MakeDirectoryCommand();
            command.PathName = pathName;

            ftpClient.FtpCommandConnection.Send(command);

            FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

            if (!reply.IsPositiveCompletionReply())
            {
				string message = "Make directory failed - " + reply.ToString();
 
				Ftp.Trace(message);

				throw new FtpException(message, reply);
            }
        }

        /// <summary>
        /// Sends a print-working-directory command and extracts the quoted path from the reply
        /// text.
        /// </summary>
        public string GetCurrent()
        {
            PrintWorkingDirectoryCommand command = new PrintWorkingDirectoryCommand();

            ftpClient.FtpCommandConnection.Send(command);

            FtpCommandReply reply = ftpClient.FtpCommandConnection.Receive();

            if (!reply.IsPositiveCompletionReply())
            {
				string message = "Get current directory failed - " + reply.ToString();
 
				Ftp.Trace(message);

				throw new FtpException(message, reply);
            }

            // The lookbehind and lookahead keep the quotes out of the match, and the greedy .*
            // runs to the last quote: for 257 "/home/user" is current, the value is /home/user;
            // with inner quotes, as in "/a "b" c", the value is /a "b" c.
            Regex regex = new Regex("(?<=\").*(?=\")");
            Match match = regex.Match(reply.Text);

            // A reply text with fewer than two quotes has no match, so a positive reply can still
            // end in an FtpException.
            if (!match.Success)
            {
				string message = "Badly formed current directory response - " + reply.ToString();
 
				Ftp.Trace(message);

				throw new FtpException(message, reply);				
            }

            return match.Value;
        }

        /// <summary>
        /// Returns every line of the listing as an array, raising ListLineAvailable as each line is
        /// read.
        /// </summary>
        public string[] List(string pathName)
        {
            try
            {
                // The data connection is prepared before the list command is sent, because the
                // server transfers the listing over it once it accepts the command.
                ftpClient.FtpCommandConnection.OpenDataConnection(
                    ftpClient.FtpDataConnection, ftpClient.DataConnectionType);

                FtpCommandReply reply;
                ArrayList lines = new ArrayList();

                ListCommand command = new ListCommand();
                command.PathName = pathName;

                ftpClient.FtpCommandConnection.Send(command);

                reply = ftpClient.FtpCommandConnection.Receive();

                // A positive preliminary reply means the transfer is starting; any other reply is
                // thrown, and the finally block still disconnects the data connection.
                if (!reply.IsPositivePreliminaryReply())
                {
					string message = "Failed to list directory - " + reply.ToString();
 
					Ftp.Trace(message);

                    throw new FtpException(message, reply);
                }

                // A read failure is held here instead of thrown at once, so the completion reply
                // is still read from the command connection and is not left for the next command
                // to receive.
                Exception exception = null;

                try
                {
                    string line;

                    // Accept is called only after the preliminary reply, so it runs once the
                    // server has agreed to send data.
                    ftpClient.FtpDataConnection.Accept();
                    StreamReader reader = new StreamReader(ftpClient.FtpDataConnection.Stream,
                        Encoding.ASCII);
                    // Reads until the stream ends; each line is stored and then raised, so
                    // handlers see lines in server order.
                    while ((line = reader.ReadLine()) != null)
                    {
                        lines.Add(line);
                        OnListLineAvailable(line);
                    }
                    ftpClient.FtpDataConnection.Disconnect();
                }
                catch (Exception e)
                {
                    exception = e;
                }

                // The second reply reports whether the whole transfer completed.
                reply = ftpClient.FtpCommandConnection.Receive();

                // A negative completion reply takes precedence over a held read failure, which is
                // then discarded.
                if (!reply.IsPositiveCompletionReply())
                {
					string message = "Failed to list directory - " + reply.ToString();
 
					Ftp.Trace(message);

                    throw new FtpException(message, reply);
                }

                // A read failure is rethrown only after the server reported completion.
                if (exception != null)
                {
                    throw exception;
                }

                // An empty listing yields an empty array, not null.
                return (string[])lines.ToArray(typeof(string));
            }
            finally
            {
                // Runs on every path, including failures in OpenDataConnection, Send or the first
                // Receive.
                ftpClient.FtpDataConnection.Disconnect();
            }
        }

        /// <summary>
        /// Issues a name-list command for the path and reports whether both replies were positive
        /// and the listing was read without error; the lines are gathered and raised but not
        /// returned.
        /// </summary>
        public bool Exists(string pathName)
        {
            try
            {
                // Failures here, in Send or in either Receive are outside the inner try and still
                // propagate as exceptions, not as false.
                ftpClient.FtpCommandConnection.OpenDataConnection(
                    ftpClient.FtpDataConnection, ftpClient.DataConnectionType);

                FtpCommandReply reply;
                ArrayList lines = new ArrayList();

                NameListCommand command = new NameListCommand();
                command.PathName = pathName;

                ftpClient.FtpCommandConnection.Send(command);

                reply = ftpClient.FtpCommandConnection.Receive();

                // Returns false without reading a second reply, since no transfer was started.
                if (!reply.IsPositivePreliminaryReply())
                {
					// The message is only traced; no exception is thrown.
					string message = "Failed to list directory - " + reply.ToString();
 
					Ftp.Trace(message);

                    return false;
                }

                Exception exception = null;

                try
                {
                    string line;

                    ftpClient.FtpDataConnection.Accept();
                    StreamReader reader = new StreamReader(ftpClient.FtpDataConnection.Stream,
                                                           Encoding.ASCII);
                    
                    while ((line = reader.ReadLine()) != null)
                    {
                        lines.Add(line);
                        OnListLineAvailable(line);
                    }

                    ftpClient.FtpDataConnection.Disconnect();
                }
                catch (Exception e)
                {
                    exception = e;
                }

                reply = ftpClient.FtpCommandConnection.Receive();

                if (!reply.IsPositiveCompletionReply())
                {
					string message = "Failed to list directory - " + reply.ToString();
 
					Ftp.Trace(message);

                    // A negative completion reply gives false, whether or not the read succeeded.
                    return false;
                }

                if (exception != null)
                {
                    // A read failure also gives false, but only after the completion reply has
                    // been consumed.
                    return false;
                }

                // True even when the listing had no lines.
                return true;
            }
            finally
            {
                ftpClient.FtpDataConnection.Disconnect();
            }
        }
		#endregion

        #region Asynchronous Methods
        /// <summary>
        /// Passes a null state object; the two-argument overload then adds the default callback
        /// that raises ChangeCompleted.
        /// </summary>
        public IAsyncResult BeginChange(string pathName)
        {
            return BeginChange(pathName, null);
        }

        public IAsyncResult BeginChange(string pathName, object stateObject)
        {
            return BeginChange(pathName, stateObject, new AsyncCallback(ChangeAsyncCallback));
        }

        /// <summary>
        /// A caller-supplied callback replaces the default one, so ChangeCompleted is not raised
        /// for this call.
        /// </summary>
        public IAsyncResult BeginChange(string pathName, object stateObject,
            AsyncCallback asyncCallback)
        {
            ChangeCallback callback = new ChangeCallback(Change);
            // Delegate BeginInvoke runs Change on a thread-pool thread and calls asyncCallback
            // when it finishes.
            return callback.BeginInvoke(pathName, asyncCallback, stateObject);
        }

        /// <summary>
        /// The cast requires an IAsyncResult from BeginChange on this class; EndInvoke blocks until
        /// Change finishes and rethrows any exception it threw.
        /// </summary>
        public void EndChange(IAsyncResult asyncResult)
        {
            ChangeCallback callback = (ChangeCallback)((AsyncResult)asyncResult).AsyncDelegate;
            callback.EndInvoke(asyncResult);
        }

        public IAsyncResult BeginChangeToParent()
        {
            return BeginChangeToParent(null);
        }

        public IAsyncResult BeginChangeToParent(object stateObject)
        {
            return BeginChangeToParent(stateObject, new AsyncCallback(ChangeToParentAsyncCallback));
        }

        /// <summary>
        /// Same pattern as BeginChange, with no path argument.
        /// </summary>
        public IAsyncResult BeginChangeToParent(object stateObject, AsyncCallback asyncCallback)
        {
            ChangeToParentCallback callback = new ChangeToParentCallback(ChangeToParent);
            return callback.BeginInvoke(asyncCallback, stateObject);
        }

        public void EndChangeToParent(IAsyncResult asyncResult)
        {
            ChangeToParentCallback callback = (ChangeToParentCallback)((AsyncResult)asyncResult).AsyncDelegate;
            callback.EndInvoke(asyncResult);
        }

        public IAsyncResult BeginRemove(string pathName)
        {
            return BeginRemove(pathName, null);
        }

        public IAsyncResult BeginRemove(string pathName, object stateObject)
        {
            return BeginRemove(pathName, stateObject, new AsyncCallback(RemoveAsyncCallback));
        }

        /// <summary>
        /// Runs Remove on a thread-pool thread; a caller-supplied callback replaces the one that
        /// raises RemoveCompleted.
        /// </summary>
        public IAsyncResult BeginRemove(string pathName, object stateObject, 
            AsyncCallback asyncCallback)
        {
            RemoveCallback callback = new RemoveCallback(Remove);
            return callback.BeginInvoke(pathName, asyncCallback, stateObject);
        }

        public void EndRemove(IAsyncResult asyncResult)
        {
            RemoveCallback callback = (RemoveCallback)((AsyncResult)asyncResult).AsyncDelegate;
            callback.EndInvoke(asyncResult);
        }

        public IAsyncResult BeginMake(string pathName)
        {
            return BeginMake(pathName, null);
        }

        public IAsyncResult BeginMake(string pathName, object stateObject)
        {
            return BeginMake(pathName, stateObject, new AsyncCallback(MakeAsyncCallback));
        }

        /// <summary>
        /// Runs Make on a thread-pool thread; a caller-supplied callback replaces the one that
        /// raises MakeCompleted.
        /// </summary>
        public IAsyncResult BeginMake(string pathName, object stateObject, 
            AsyncCallback asyncCallback)
        {
            MakeCallback callback = new MakeCallback(Make);
            return callback.BeginInvoke(pathName, asyncCallback, stateObject);
        }

        public void EndMake(IAsyncResult asyncResult)
        {
            MakeCallback callback = (MakeCallback)((AsyncResult)asyncResult).AsyncDelegate;
            callback.EndInvoke(asyncResult);
        }

        public IAsyncResult BeginGetCurrent()
        {
            return BeginGetCurrent(null);
        }

        public IAsyncResult BeginGetCurrent(object stateObject)
        {
            return BeginGetCurrent(stateObject, new AsyncCallback(GetCurrentAsyncCallback));
        }

        public IAsyncResult BeginGetCurrent(object stateObject, AsyncCallback asyncCallback)
        {
            GetCurrentCallback callback = new GetCurrentCallback(GetCurrent);
            return callback.BeginInvoke(asyncCallback, stateObject);
        }

        /// <summary>
        /// Returns the path found by GetCurrent, or rethrows its FtpException.
        /// </summary>
        public string EndGetCurrent(IAsyncResult asyncResult)
        {
            GetCurrentCallback callback = (GetCurrentCallback)((AsyncResult)asyncResult).AsyncDelegate;
            return callback.EndInvoke(asyncResult);
        }

        public IAsyncResult BeginList(string pathName)
        {
            return BeginList(pathName, null);
        }

        public IAsyncResult BeginList(string pathName, object stateObject)
        {
            return BeginList(pathName, stateObject, new AsyncCallback(ListAsyncCallback));
        }

        /// <summary>
        /// ListLineAvailable is still raised from the worker thread during the asynchronous run,
        /// because List raises it itself.
        /// </summary>
        public IAsyncResult BeginList(string pathName, object stateObject,
            AsyncCallback asyncCallback)
        {
            ListCallback callback = new ListCallback(List);
            return callback.BeginInvoke(pathName, asyncCallback, stateObject);
        }

        /// <summary>
        /// Returns the lines gathered by List, or rethrows whatever List threw.
        /// </summary>
        public string[] EndList(IAsyncResult asyncResult)
        {
            ListCallback callback = (ListCallback)((AsyncResult)asyncResult).AsyncDelegate;
            return callback.EndInvoke(asyncResult);
        }
        #endregion

        #region Asynchronous Callback Methods
		/// <summary>
		/// Each private delegate matches the signature of one synchronous method so that
		/// BeginInvoke and EndInvoke carry its arguments and result.
		/// </summary>
		private delegate void ChangeCallback(string pathName);
		/// <summary>
		/// Runs on the worker thread when the operation ends; it only raises the event, and the
		/// event args carry the IAsyncResult that handlers can pass to the End method to get the
		/// result or exception.
		/// </summary>
		private void ChangeAsyncCallback(IAsyncResult asyncResult)
        {
			OnChangeCompleted(asyncResult);
        }

		private delegate void ChangeToParentCallback();
		private void ChangeToParentAsyncCallback(IAsyncResult asyncResult)
        {
			OnChangeToParentCompleted(asyncResult);
        }
        
		private delegate void RemoveCallback(string pathName);
		private void RemoveAsyncCallback(IAsyncResult asyncResult)
        {
			OnRemoveCompleted(asyncResult);
        }

		private delegate void MakeCallback(string pathName);
		private void MakeAsyncCallback(IAsyncResult asyncResult)
        {
			OnMakeCompleted(asyncResult);
        }

		/// <summary>
		/// Returns string so that EndGetCurrent can hand back the path.
		/// </summary>
		private delegate string GetCurrentCallback();
		private void GetCurrentAsyncCallback(IAsyncResult asyncResult)
        {
			OnGetCurrentCompleted(asyncResult);
        }

		/// <summary>
		/// Returns string[] so that EndList can hand back the lines.
		/// </summary>
		private delegate string[] ListCallback(string pathName);
		private void ListAsyncCallback(IAsyncResult asyncResult)
        {
			OnListCompleted(asyncResult);
        }
        #endregion

		#region Event Helper Methods
		/// <summary>
		/// With a SynchronizingObject, the event is posted through its BeginInvoke and this method
		/// does not wait for handlers; otherwise handlers run directly on the current thread.
		/// </summary>
		private void OnChangeCompleted(IAsyncResult asyncResult)
		{
			// With no subscribers nothing is raised, so an unobserved asynchronous failure
			// surfaces only if End is called.
			if (ChangeCompleted != null)
			{
                if (ftpClient.SynchronizingObject != null)
                    ftpClient.SynchronizingObject.BeginInvoke(ChangeCompleted, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
                else
                    ChangeCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
			}
		}

		/// <summary>
		/// Same dispatch rule as OnChangeCompleted, for ChangeToParentCompleted.
		/// </summary>
		private void OnChangeToParentCompleted(IAsyncResult asyncResult)
		{
			if (ChangeToParentCompleted != null)
			{
                if (ftpClient.SynchronizingObject != null)
                    ftpClient.SynchronizingObject.BeginInvoke(ChangeToParentCompleted, new object[] { this, new FtpOperationCompletedEventArgs(asyncResult) });
                else
                    ChangeToParentCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
			}
		}

		/// <summary>
		/// Same dispatch rule as OnChangeCompleted, for RemoveCompleted.
		/// </summary>
		private void OnRemoveCompleted(IAsyncResult asyncResult)
		{
			if (RemoveCompleted != null)
			{
                if (ftpClient.SynchronizingObject != null)
                    ftpClient.SynchronizingObject.BeginInvoke(RemoveCompleted, new object[] { this, new FtpOperationCompletedEventArgs(asyncResult) });
                else
                    RemoveCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
			}
		}

		/// <summary>
		/// Same dispatch rule as OnChangeCompleted, for MakeCompleted.
		/// </summary>
		private void OnMakeCompleted(IAsyncResult asyncResult)
		{
			if (MakeCompleted != null)
			{
                if (ftpClient.SynchronizingObject != null)
                    ftpClient.SynchronizingObject.BeginInvoke(MakeCompleted, new object[] { this, new FtpOperationCompletedEventArgs(asyncResult) });
                else
				    MakeCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
			}
		}

		/// <summary>
		/// Same dispatch rule as OnChangeCompleted, for GetCurrentCompleted.
		/// </summary>
		private void OnGetCurrentCompleted(IAsyncResult asyncResult)
		{
			if (GetCurrentCompleted != null)
			{
                if (ftpClient.SynchronizingObject != null)
                    ftpClient.SynchronizingObject.BeginInvoke(GetCurrentCompleted, new object[] { this, new FtpOperationCompletedEventArgs(asyncResult) });
                else
					GetCurrentCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
			}
		}

		/// <summary>
		/// When lines are posted through a SynchronizingObject, the reading loop does not wait, so
		/// handlers can still be running after List or Exists has returned.
		/// </summary>
		private void OnListLineAvailable(string listLine)
		{
			if (ListLineAvailable != null)
			{
                if (ftpClient.SynchronizingObject != null)
                    ftpClient.SynchronizingObject.BeginInvoke(ListLineAvailable, new object[] { this, new ListLineAvailableEventArgs(listLine) });
                else
                    ListLineAvailable(this, new ListLineAvailableEventArgs(listLine));
			}
		}

		/// <summary>
		/// Same dispatch rule as OnChangeCompleted, for ListCompleted.
		/// </summary>
		private void OnListCompleted(IAsyncResult asyncResult)
		{
			if (ListCompleted != null)
			{
                if (ftpClient.SynchronizingObject != null)
                    ftpClient.SynchronizingObject.BeginInvoke(ListCompleted, new object[] { this, new FtpOperationCompletedEventArgs(asyncResult) });
                else
                    ListCompleted(this, new FtpOperationCompletedEventArgs(asyncResult));
			}
		}
		#endregion
    }
}
