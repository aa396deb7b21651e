using System;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Arguments for the DataTransferred event.
	/// </summary>
	public class DataTransferredEventArgs : EventArgs
	{
		/// <summary>
		/// Number of bytes transferred, carried to DataTransferred event handlers.
		/// </summary>
		private long	bytesTransferred;

		internal DataTransferredEventArgs (long bytesTransferred)
		{
			this.bytesTransferred = bytesTransferred;
		}

		/// <summary>
		/// Gets the number of bytes transferred.
		/// </summary>
		/// <value>The number of bytes transferred.</value>
		public long BytesTransferred
		{
			get { return bytesTransferred; }
		}
	}
}
