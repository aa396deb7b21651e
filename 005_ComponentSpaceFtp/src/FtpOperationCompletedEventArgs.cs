using System;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Event data for a completed asynchronous FTP operation.
	/// </summary>
	public class FtpOperationCompletedEventArgs : EventArgs
	{
		/// <summary>
		/// Carries the IAsyncResult of the finished operation so handlers can inspect its state.
		/// </summary>
		IAsyncResult asyncResult;
		
		internal FtpOperationCompletedEventArgs(IAsyncResult asyncResult)
		{
			this.asyncResult = asyncResult;
		}
		
		/// <summary>
		/// Asynchronous operation status.
		/// </summary>
		public IAsyncResult AsyncResult
		{
			get {return asyncResult;}
		}
	}
}
