using System;
using System.Globalization;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// The type of a directory listing entry.
	/// </summary>
	public enum DirectoryListItemType
	{
		/// <summary>
		/// A file (a link counts as a file).
		/// </summary>
		File		=	0,
		/// <summary>
		/// A directory.
		/// </summary>
		Directory	=	1
	}

	/// <summary>
	/// One entry of an FTP directory listing.
	/// </summary>
	public class DirectoryListItem
	{
		/// <summary>
		/// MS-DOS listings give "03-24-98 05:31PM"; Unix ones give "Mar 24 17:31", or "Mar 24 2005"
		/// for files older than six months.
		/// </summary>
		private static readonly string[] dateTimeFormats =
		{
			"MM-dd-yy h:mmtt", "MM-dd-yyyy h:mmtt", "MM-dd-yy H:mm", "MM-dd-yyyy H:mm", "MMM d H:mm", "MMM d yyyy"
		};

		private string name;
		private DirectoryListItemType itemType;
		private DateTime dateTime;
		private long size;
		private string permissions;

		/// <summary>
		/// Make a listing entry. The date and time are the listing's text; a date and time that
		/// cannot be read give DateTime.MinValue.
		/// </summary>
		public DirectoryListItem(string name, DirectoryListItemType itemType, string date, string time, long size, string permissions)
		{
			this.name = name;
			this.itemType = itemType;
			this.size = size;
			this.permissions = permissions;

			string text = string.Join(" ", date.Split(new char[] {' '}, StringSplitOptions.RemoveEmptyEntries)) + " " + time.Replace(" ", "");
			if (!DateTime.TryParseExact(text, dateTimeFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, out dateTime))
				dateTime = DateTime.MinValue;

			// A Unix time without a year is within the last six months, so a date ahead of today
			// belongs to last year.
			else if (time.IndexOf(':') >= 0 && date.IndexOf('-') < 0 && dateTime > DateTime.Now.AddDays(1))
				dateTime = dateTime.AddYears(-1);
		}

		/// <summary>
		/// The file or directory name.
		/// </summary>
		public string Name
		{
			get { return name; }
		}

		/// <summary>
		/// File or directory.
		/// </summary>
		public DirectoryListItemType ItemType
		{
			get { return itemType; }
		}

		/// <summary>
		/// The modification date and time as listed.
		/// </summary>
		public DateTime DateTime
		{
			get { return dateTime; }
		}

		/// <summary>
		/// The size in bytes (0 for an MS-DOS directory).
		/// </summary>
		public long Size
		{
			get { return size; }
		}

		/// <summary>
		/// The Unix permissions, e.g. "rwxr-xr-x", or null for an MS-DOS listing.
		/// </summary>
		public string Permissions
		{
			get { return permissions; }
		}
	}
}
