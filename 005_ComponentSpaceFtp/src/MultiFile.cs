using System;
using System.Runtime.CompilerServices;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// The MultiFile class allows multiple files to be uploaded or downloaded to/from the FTP server.
	/// </summary>  
	public class MultiFile
	{
		private const char remoteDirectorySeparator = '/';

		private FtpClient ftpClient;
		private MultiFileEventHandler deletedHandler;
		private MultiFileEventHandler removedHandler;
		private FtpOperationCompletedEventHandler removeCompletedHandler;
		private MultiFileEventHandler downloadedHandler;
		private FtpOperationCompletedEventHandler downloadCompletedHandler;
		private MultiFileEventHandler uploadedHandler;
		private FtpOperationCompletedEventHandler uploadCompletedHandler;
		private delegate void RemoveCallback(string pathName); 
		private delegate void DownloadCallback(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter);
		private delegate void UploadCallback(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter);

		/// <summary>
		/// Occurs when a file has been deleted from the remote server.
		/// </summary>
		public event MultiFileEventHandler FileDeleted
		{
			// The synchronized accessors lock this instance, so handlers can be added or removed
			// while a background operation is running.
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				deletedHandler += value;
			}
			
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				deletedHandler -= value;
			}
		}

		/// <summary>
		/// Occurs when a directory has been removed from the remote server.
		/// </summary>
		public event MultiFileEventHandler DirectoryRemoved
		{
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				removedHandler += value;
			}
			
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				removedHandler -= value;
			}
		}

		/// <summary>
		/// Occurs when the operation to remove a directory completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler RemoveCompleted
		{
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				removeCompletedHandler += value;
			}
			
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				removeCompletedHandler -= value;
			}
		}

		/// <summary>
		/// Occurs when a file has been downloaded from the remote server.
		/// </summary>
		public event MultiFileEventHandler FileDownloaded
		{
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				downloadedHandler += value;
			}
			
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				downloadedHandler -= value;
			}
		}

		/// <summary>
		/// Occurs when the operation to download multiple files completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler DownloadCompleted
		{
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				downloadCompletedHandler += value;
			}
			
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				downloadCompletedHandler -= value;
			}
		}

		/// <summary>
		/// Occurs when the file has been uploaded to the remote server.
		/// </summary>
		public event MultiFileEventHandler FileUploaded
		{
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				uploadedHandler += value;
			}
			
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				uploadedHandler -= value;
			}
		}

		/// <summary>
		/// Occurs when the operation to upload multiple files completes.
		/// </summary>
		public event FtpOperationCompletedEventHandler UploadCompleted
		{
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				uploadCompletedHandler += value;
			}
			
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				uploadCompletedHandler -= value;
			}
		}
		
		/// <summary>
		/// When the client has a synchronizing object, the handler is queued with BeginInvoke and
		/// runs later on that object's thread while this thread carries on; otherwise it runs on
		/// the calling thread, which for Begin* operations is a thread-pool thread.
		/// </summary>
		private void OnFileDeleted(string remotePath)
		{
			// The field is read once, so a handler removed on another thread meanwhile is not
			// called as null.
			MultiFileEventHandler handler = deletedHandler;
			if (handler != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					// The handler runs asynchronously, so an exception it throws does not reach
					// the transfer loop.
					ftpClient.SynchronizingObject.BeginInvoke(handler, new object [] {this, new MultiFileEventArgs(remotePath)});
				}
				else
				{
					handler(this, new MultiFileEventArgs(remotePath));
				}
			}
		}

		private void OnDirectoryRemoved(string remotePath)
		{
			MultiFileEventHandler handler = removedHandler;
			if (handler != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					ftpClient.SynchronizingObject.BeginInvoke(handler, new object [] {this, new MultiFileEventArgs(remotePath)});
				}
				else
				{
					handler(this, new MultiFileEventArgs(remotePath));
				}
			}
		}

		/// <summary>
		/// Completion is reported through the same synchronizing object as the per-file events, so
		/// with a synchronizing object it follows any per-file events already queued there.
		/// </summary>
		private void OnRemoveCompleted(IAsyncResult asyncResult)
		{
			FtpOperationCompletedEventHandler handler = removeCompletedHandler;
			if (handler != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					ftpClient.SynchronizingObject.BeginInvoke(handler, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					handler(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void OnFileDownloaded(string remotePath)
		{
			if (downloadedHandler != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					ftpClient.SynchronizingObject.BeginInvoke(downloadedHandler, new object [] {this, new MultiFileEventArgs(remotePath)});
				}
				else
				{
					downloadedHandler(this, new MultiFileEventArgs(remotePath));
				}
			}
		}

		private void OnDownloadCompleted(IAsyncResult asyncResult)
		{
			if (downloadCompletedHandler != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					ftpClient.SynchronizingObject.BeginInvoke(downloadCompletedHandler, new object [] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					downloadCompletedHandler(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		private void OnFileUploaded(string remotePath)
		{
			if (uploadedHandler != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					ftpClient.SynchronizingObject.BeginInvoke(uploadedHandler, new object [] {this, new MultiFileEventArgs(remotePath)});
				}
				else
				{
					uploadedHandler(this, new MultiFileEventArgs(remotePath));
				}
			}
		}

		private void OnUploadCompleted(IAsyncResult asyncResult)
		{
			if (uploadCompletedHandler != null)
			{
				if (ftpClient.SynchronizingObject != null)
				{
					ftpClient.SynchronizingObject.BeginInvoke(uploadCompletedHandler, new object[] {this, new FtpOperationCompletedEventArgs(asyncResult)});
				}
				else
				{
					uploadCompletedHandler(this, new FtpOperationCompletedEventArgs(asyncResult));
				}
			}
		}

		/// <summary>
		/// Passed as the default completion callback; it only raises RemoveCompleted. Callers who
		/// supply their own callback to BeginRemove get no RemoveCompleted event.
		/// </summary>
		private void RemoveAsyncCallback(IAsyncResult asyncResult)
		{
			// Raise the remove completed event.
			OnRemoveCompleted(asyncResult);
		}

		private void DownloadAsyncCallback(IAsyncResult asyncResult)
		{
			// Raise the download completed event.
			OnDownloadCompleted(asyncResult);
		}

		private void UploadAsyncCallback(IAsyncResult asyncResult)
		{
			// Raise the upload completed event.
			OnUploadCompleted(asyncResult);
		}

		/// <summary>
		/// Joins a directory and an entry name with exactly one separator, e.g. "/pub" + "a.txt"
		/// and "/pub/" + "a.txt" both give "/pub/a.txt". pathName must be non-empty, because its
		/// last character is read, and an empty string throws.
		/// </summary>
		private string CreateFullName(string pathName, string name, char directorySeparator)
		{
			StringBuilder fullName = new StringBuilder();
				
			fullName.Append(pathName);
				
			// Only a trailing separator on pathName is checked; a leading separator on name is
			// kept, so the result can hold two separators in a row.
			if(pathName[pathName.Length - 1] != directorySeparator)
			{
				fullName.Append(directorySeparator);
			}	
				
			fullName.Append(name);

			return fullName.ToString();
		}

		/// <summary>
		/// Accepts only a single path segment: empty names, "." and "..", and names holding a
		/// directory or volume separator are rejected, so a listing entry cannot place a file
		/// outside the local destination or in another directory under it.
		/// </summary>
		private static bool IsLocalFileName(string name)
		{
			return !string.IsNullOrEmpty(name) && name != "." && name != ".." &&
				name.IndexOf(Path.DirectorySeparatorChar) < 0 &&
				name.IndexOf(Path.AltDirectorySeparatorChar) < 0 &&
				name.IndexOf(Path.VolumeSeparatorChar) < 0;
		}

		/// <summary>
		/// All transfers and listings go through this client, and its SynchronizingObject decides
		/// the thread events are raised on.
		/// </summary>
		internal MultiFile(FtpClient ftpClient)
		{
			this.ftpClient = ftpClient;
		}

		/// <summary>
		/// Remove a directory and all its contents.
		/// </summary>
		/// <param name="pathName">Remote directory name.</param>
		public void Remove(string pathName)
		{
			// Trace
			if(Ftp.TraceEnabled)
			{
				Ftp.Trace("Removing directory and contents " + pathName);
			}

			// Get the directory listing.
			string [] rawDirectoryList = ftpClient.RemoteDirectory.List(pathName);

			// Parse the directory listing.
			DirectoryListItem [] directoryListing = DirectoryListParser.ParseDirectoryList(rawDirectoryList);

			// Loop through the directory listing deleting any files.
			foreach(DirectoryListItem directoryListItem in directoryListing)
			{
				// Remote paths always use '/', whatever the local separator is.
				string remotePath = CreateFullName(pathName, directoryListItem.Name, remoteDirectorySeparator);

				if(directoryListItem.ItemType == DirectoryListItemType.Directory)
				{
					// Recursing first empties the subdirectory, and RemoteDirectory.Remove at the
					// end of that call deletes it, so DirectoryRemoved is raised only after the
					// subdirectory is gone.
					Remove(remotePath);
					OnDirectoryRemoved(remotePath);
				}
				else
				{
					// A failed delete throws out of the loop, so the rest of the listing and the
					// directory itself are left in place.
					ftpClient.RemoteFile.Delete(remotePath);
					OnFileDeleted(remotePath);
				}
			}

			// Runs after every listed entry has been deleted, so the directory is empty when it is
			// removed. The directory passed to the outermost call raises no DirectoryRemoved
			// event; callers learn of it when the call returns or from RemoveCompleted.
			ftpClient.RemoteDirectory.Remove(pathName);
		}

		/// <summary>
		/// Download multiple files.
		/// </summary>
		/// <param name="sourcePathName">Remote path name.</param>
		/// <param name="destinationPathName">Local path name.</param>
		/// <param name="includeSubDirectories">Include subdirectories?</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		public void Download(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter)
		{
			// Trace
			if(Ftp.TraceEnabled)
			{
				Ftp.Trace("Downloading files from " + sourcePathName + " to " + destinationPathName);
				Ftp.Trace("Include subdirectories: " + includeSubDirectories.ToString());

				if (matchRegularExpression != null)
				{
					Ftp.Trace("Regular expression: " + matchRegularExpression.ToString());
				}
				
				if (fileFilter != null)
				{
					Ftp.Trace("File filter supplied");
				}
			}
			
			// Get the directory listing.
			string [] rawDirectoryList = ftpClient.RemoteDirectory.List(sourcePathName);

			// Parse the directory listing.
			DirectoryListItem [] directoryListing = DirectoryListParser.ParseDirectoryList(rawDirectoryList);

			// Loop through the directory listing downloading any files.
			foreach(DirectoryListItem directoryListItem in directoryListing)
			{
				// Entries rejected as local names are skipped before the directory test, so they
				// are neither downloaded nor recursed into.
				if (!IsLocalFileName(directoryListItem.Name))
				{
					if (Ftp.TraceEnabled)
					{
						Ftp.Trace(directoryListItem.Name + " is not a valid local file name");
					}

					continue;
				}

				// Remote and local paths use the same entry name, each joined with its own
				// separator.
				string remotePath = CreateFullName(sourcePathName, directoryListItem.Name, remoteDirectorySeparator);
				string localPath = CreateFullName(destinationPathName, directoryListItem.Name, Path.DirectorySeparatorChar);

				// The regular expression and file filter are not applied to directories; any
				// directory is recursed into when includeSubDirectories is set.
				if(directoryListItem.ItemType == DirectoryListItemType.Directory)
				{
					// If a subdirectory, recurse if required.
					if (includeSubDirectories)
					{
						Download(remotePath, localPath, includeSubDirectories, matchRegularExpression, fileFilter);
					}
				}
				else
				{
					// If the file matches the regular expression and file filter, download it.
					if (matchRegularExpression == null || matchRegularExpression.IsMatch(directoryListItem.Name))
					{
						// The filter receives the whole listing item, so it can test more than the
						// name.
						if (fileFilter == null || fileFilter.IsFileToBeDownloaded(directoryListItem))
						{
							// The local directory is created only when a file in it is about to be
							// downloaded, so remote directories with no matching files leave no
							// empty local directory behind.
							if (!Directory.Exists(destinationPathName))
							{
								Directory.CreateDirectory(destinationPathName);
							}

							ftpClient.RemoteFile.Download(remotePath, localPath);

							// Raise the file downloaded event.
							OnFileDownloaded(remotePath);
						}
						else
						{
							if (Ftp.TraceEnabled)
							{
								Ftp.Trace(directoryListItem.Name + " does not match file filter");
							}
						}
					}
					else
					{
						if (Ftp.TraceEnabled)
						{
							Ftp.Trace(directoryListItem.Name + " does not match regular expression");
						}
					}
				}
			}
		}

		/// <summary>
		/// Upload multiple files.
		/// </summary>
		/// <param name="sourcePathName">Local path.</param>
		/// <param name="destinationPathName">Remote path.</param>
		/// <param name="includeSubDirectories">Include subdirectories.</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		public void Upload(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter)
		{
			// Trace
			if(Ftp.TraceEnabled)
			{
				Ftp.Trace("Uploading files from " + sourcePathName + " to " + destinationPathName);
				Ftp.Trace("Include subdirectories: " + includeSubDirectories.ToString());

				if (matchRegularExpression != null)
				{
					Ftp.Trace("Regular expression: " + matchRegularExpression.ToString());
				}
				
				if (fileFilter != null)
				{
					Ftp.Trace("File filter supplied");
				}
			}
			
			// Get the local directory listing.
			string [] directoryListing = Directory.GetFiles(sourcePathName);

			// Loop through the directory listing uploading any files.
			bool directoryCreated = false;

			for(int listIndex = 0; listIndex < directoryListing.Length; listIndex++)
			{
				string name = Path.GetFileName(directoryListing[listIndex]);

				if (matchRegularExpression == null || matchRegularExpression.IsMatch(name))
				{
					// Upload filtering receives only the file name, unlike download filtering,
					// which receives the listing item.
					if (fileFilter == null || fileFilter.IsFileToBeUploaded(name))
					{
						// Create the destination directory before its first access.
						if (!directoryCreated)
						{
							if (!ftpClient.RemoteDirectory.Exists(destinationPathName))
							{
								ftpClient.RemoteDirectory.Make(destinationPathName);
							}
								
							directoryCreated = true;
						}
					
						// Upload the file.
						string remoteFileName = CreateFullName(destinationPathName, name, remoteDirectorySeparator);
						ftpClient.RemoteFile.Upload(directoryListing[listIndex], remoteFileName);

						// Raise the file uploaded event.
						OnFileUploaded(remoteFileName);
					}
					else
					{
						if (Ftp.TraceEnabled)
						{
							Ftp.Trace(name + " does not match file filter");
						}
					}
				}
				else
				{
					if (Ftp.TraceEnabled)
					{
						Ftp.Trace(name + " does not match regular expression");
					}
				}
			}

			// Include subdirectories.
			if (includeSubDirectories)
			{
				string [] subdirectoryListing = Directory.GetDirectories(sourcePathName);

				for(int listIndex = 0; listIndex < subdirectoryListing.Length; listIndex++)
				{
					string remotePath = CreateFullName(destinationPathName, Path.GetFileName(subdirectoryListing[listIndex]), remoteDirectorySeparator);
					// The child call creates its own remote directory only if it uploads a file, so
					// this directory is made first if no file of its own made it.
					if (!directoryCreated)
					{
						if (!ftpClient.RemoteDirectory.Exists(destinationPathName))
						{
							ftpClient.RemoteDirectory.Make(destinationPathName);
						}

						directoryCreated = true;
					}
					Upload(subdirectoryListing[listIndex], remotePath, includeSubDirectories, matchRegularExpression, fileFilter);
				}
			}
		}

		/// <summary>
		/// Starts an asynchronous operation to remove a directory and its contents from the server.
		/// </summary>
		/// <param name="pathName">The name of the directory to remove.</param>
		/// <returns>An IAsyncResult that references the asynchronous remove.</returns>
		public IAsyncResult BeginRemove(string pathName)
		{
			return BeginRemove(pathName, null);
		}

		/// <summary>
		/// Starts an asynchronous operation to remove a directory and its contents from the server.
		/// </summary>
		/// <param name="pathName">The name of the directory to remove.</param>
		/// <param name="stateObject">An object containing state information related to this asynchronous operation.</param>
		/// <returns>An IAsyncResult that references the asynchronous remove.</returns>
		public IAsyncResult BeginRemove(string pathName, object stateObject)
		{
			return BeginRemove(pathName, stateObject, new AsyncCallback(RemoveAsyncCallback));
		}

		/// <summary>
		/// Starts an asynchronous operation to remove a directory and its contents from the server.
		/// </summary>
		/// <param name="pathName">The name of the directory to remove.</param>
		/// <param name="stateObject">An object containing state information related to this asynchronous operation.</param>
		/// <param name="asyncCallback">The method to be called when the asynchronous operation completes.</param>
		/// <returns>An IAsyncResult that references the asynchronous remove.</returns>
		public IAsyncResult BeginRemove(string pathName, object stateObject, AsyncCallback asyncCallback)
		{
			// The delegate's BeginInvoke runs Remove on a thread-pool thread and returns at once;
			// per-file events are raised from that thread.
			RemoveCallback removeCallback = new RemoveCallback(Remove);

			return removeCallback.BeginInvoke(pathName, asyncCallback, stateObject);
		}

		/// <summary>
		/// Waits for the pending asynchronous remove to complete.
		/// </summary>
		/// <param name="asyncResult">The IAsyncResult returned when the operation was started.</param>
		public void EndRemove(IAsyncResult asyncResult)
		{
			// The cast requires the IAsyncResult returned by BeginRemove on a delegate; any other
			// IAsyncResult throws. EndInvoke blocks until Remove finishes and rethrows any
			// exception it raised.
			RemoveCallback callback = (RemoveCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			callback.EndInvoke(asyncResult);
		}

		/// <summary>
		/// Starts an asynchronous operation to download multiple files.
		/// </summary>
		/// <param name="sourcePathName">The remote path of the files to be downloaded.</param>
		/// <param name="destinationPathName">The local path of the downloaded files.</param>
		/// <param name="includeSubDirectories">Should subdirectories be downloaded?</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter)
		{
			return BeginDownload(sourcePathName, destinationPathName, includeSubDirectories, matchRegularExpression, fileFilter, null);
		}

		/// <summary>
		/// Starts an asynchronous operation to download multiple files.
		/// </summary>
		/// <param name="sourcePathName">The remote path of the files to be downloaded.</param>
		/// <param name="destinationPathName">The local path of the downloaded files.</param>
		/// <param name="includeSubDirectories">Should subdirectories be downloaded?</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		/// <param name="stateObject">An object containing state information related to this asynchronous operation.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter, object stateObject)
		{
			// Supplies DownloadAsyncCallback so DownloadCompleted is raised; passing a callback to
			// the longer overload replaces it and the event is not raised.
			return BeginDownload(sourcePathName, destinationPathName, includeSubDirectories, matchRegularExpression, fileFilter, stateObject, new AsyncCallback(DownloadAsyncCallback));
		}

		/// <summary>
		/// Starts an asynchronous operation to download multiple files.
		/// </summary>
		/// <param name="sourcePathName">The remote path of the files to be downloaded.</param>
		/// <param name="destinationPathName">The local path of the downloaded files.</param>
		/// <param name="includeSubDirectories">Should subdirectories be downloaded?</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		/// <param name="stateObject">An object containing state information related to this asynchronous operation.</param>
		/// <param name="asyncCallback">The method to be called when the asynchronous operation completes.</param>
		/// <returns>An IAsyncResult that references the asynchronous download.</returns>
		public IAsyncResult BeginDownload(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter, object stateObject, AsyncCallback asyncCallback)
		{
			// The download runs on a thread-pool thread, and its per-file events are raised from
			// there.
			DownloadCallback downloadCallback = new DownloadCallback(Download);

			return downloadCallback.BeginInvoke(sourcePathName, destinationPathName, includeSubDirectories, matchRegularExpression, fileFilter, asyncCallback, stateObject);
		}

		/// <summary>
		/// Waits for the pending asynchronous download to complete.
		/// </summary>
		/// <param name="asyncResult">The IAsyncResult returned when the operation was started.</param>
		public void EndDownload(IAsyncResult asyncResult)
		{
			// Only an IAsyncResult from BeginDownload is accepted. EndInvoke waits for the
			// download and rethrows any exception it raised.
			DownloadCallback callback = (DownloadCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			callback.EndInvoke(asyncResult);
		}

		/// <summary>
		/// Starts an asynchronous operation to upload multiple files.
		/// </summary>
		/// <param name="sourcePathName">The local path of the files to be uploaded.</param>
		/// <param name="destinationPathName">The remote path of the uploaded files.</param>
		/// <param name="includeSubDirectories">Should subdirectories be uploaded?</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter)
		{
			return BeginUpload(sourcePathName, destinationPathName, includeSubDirectories, matchRegularExpression, fileFilter, null);
		}

		/// <summary>
		/// Starts an asynchronous operation to upload multiple files.
		/// </summary>
		/// <param name="sourcePathName">The local path of the files to be uploaded.</param>
		/// <param name="destinationPathName">The remote path of the uploaded files.</param>
		/// <param name="includeSubDirectories">Should subdirectories be uploaded?</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		/// <param name="stateObject">An object containing state information related to this asynchronous operation.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter, object stateObject)
		{
			// Supplies UploadAsyncCallback so UploadCompleted is raised; a caller's own callback
			// replaces it.
			return BeginUpload(sourcePathName, destinationPathName, includeSubDirectories, matchRegularExpression, fileFilter, stateObject, new AsyncCallback(UploadAsyncCallback));
		}

		/// <summary>
		/// Starts an asynchronous operation to upload multiple files.
		/// </summary>
		/// <param name="sourcePathName">The local path of the files to be uploaded.</param>
		/// <param name="destinationPathName">The remote path of the uploaded files.</param>
		/// <param name="includeSubDirectories">Should subdirectories be uploaded?</param>
		/// <param name="matchRegularExpression">Match files based on a regular expression.</param>
		/// <param name="fileFilter">Match files based on file name and permissions.</param>
		/// <param name="stateObject">An object containing state information related to this asynchronous operation.</param>
		/// <param name="asyncCallback">The method to be called when the asynchronous operation completes.</param>
		/// <returns>An IAsyncResult that references the asynchronous upload.</returns>
		public IAsyncResult BeginUpload(string sourcePathName, string destinationPathName, bool includeSubDirectories, Regex matchRegularExpression, IFileFilter fileFilter, object stateObject, AsyncCallback asyncCallback)
		{
			// The upload runs on a thread-pool thread, and per-file events are raised from there.
			UploadCallback uploadCallback = new UploadCallback(Upload);

			return uploadCallback.BeginInvoke(sourcePathName, destinationPathName, includeSubDirectories, matchRegularExpression, fileFilter, asyncCallback, stateObject);
		}

		/// <summary>
		/// Waits for the pending asynchronous upload to complete.
		/// </summary>
		/// <param name="asyncResult">The IAsyncResult returned when the operation was started.</param>
		public void EndUpload(IAsyncResult asyncResult)
		{
			// Only an IAsyncResult from BeginUpload is accepted. EndInvoke waits for the upload
			// and rethrows any exception it raised.
			UploadCallback callback = (UploadCallback)((System.Runtime.Remoting.Messaging.AsyncResult)asyncResult).AsyncDelegate;
			callback.EndInvoke(asyncResult);
		}
	}

	/// <summary>
	/// Provides data for the asynchronous file operations defined in the MultiFile class.
	/// </summary>
	public class MultiFileEventArgs : EventArgs
	{
		private string remotePath;

		internal MultiFileEventArgs(string remotePath)
		{
			this.remotePath = remotePath;
		}

		/// <summary>
		/// Returns the remote path of the file to upload, download, or delete.
		/// </summary>
		public string RemotePath
		{
			get { return remotePath; }
		}
	}
}
