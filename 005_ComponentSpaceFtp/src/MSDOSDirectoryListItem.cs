using System.IO;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Accept a Microsoft-style FTP directory listing line and extract its data.
	/// </summary>
	public class MSDOSDirectoryListItem : DirectoryListItem
	{
		/// <summary>
		/// A directory flag of true gives Directory; anything else is treated as File.
		/// </summary>
		static DirectoryListItemType GetItemType(bool isDirectory)
		{
			if (isDirectory)
				return DirectoryListItemType.Directory;
			
			return DirectoryListItemType.File;
		}

		/// <summary>
		/// Make a Microsoft-style DirectoryList object.
		/// </summary>
		public MSDOSDirectoryListItem(string date, string time, bool isDirectory, long size, string name) : base(name, GetItemType(isDirectory), date, time, size, null)
		{
		}
	}
}
