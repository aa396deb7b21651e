using System;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Event data for a directory list line read from the server.
	/// </summary>
	public class ListLineAvailableEventArgs : EventArgs
	{
		/// <summary>
		/// Holds one raw line of a directory listing as it was read from the server.
		/// </summary>
		string listLine;
		
		internal ListLineAvailableEventArgs(string listLine)
		{
			this.listLine = listLine;
		}

		/// <summary>
		/// The list line read from the server.
		/// </summary>
		public string ListLine
		{
			get {return listLine;}
		}
	}
}
