using System;
using System.Collections;
using System.Text.RegularExpressions;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Parses the lines of an FTP directory listing in Unix "ls -l" or MS-DOS form.
	/// </summary>
	public class DirectoryListParser
	{
		// E.g. "drwxr-xr-x   2 owner group   4096 Mar 24 17:31 name"; the group may be missing.
		private static readonly Regex unixRegex = new Regex(
			@"^(?<type>[-dlbcps])(?<permissions>[-rwxsStT]{9})\S*\s+\d+\s+\S+(\s+\S+)?\s+(?<size>\d+)\s+(?<date>[A-Za-z]{3}\s+\d{1,2})\s+(?<time>\d{1,2}:\d{2}|\d{4})\s(?<name>.+)$");

		// E.g. "03-24-98  05:31PM       <DIR>          name" or "03-24-98  05:31PM   1234 name".
		private static readonly Regex msdosRegex = new Regex(
			@"^(?<date>\d{2}-\d{2}-\d{2,4})\s+(?<time>\d{1,2}:\d{2}\s*([AaPp][Mm])?)\s+((?<dir><DIR>)|(?<size>\d+))\s+(?<name>.+)$");

		// ensure no instances can be created.
		private DirectoryListParser()
		{
		}

		/// <summary>
		/// Parse the lines of a directory listing. Lines that are not entries, such as "total 8",
		/// and the "." and ".." entries are left out.
		/// </summary>
		/// <param name="directoryList">The listing lines.</param>
		/// <returns>The listing entries.</returns>
		public static DirectoryListItem[] ParseDirectoryList(string[] directoryList)
		{
			ArrayList items = new ArrayList();

			foreach (string line in directoryList)
			{
				DirectoryListItem item = Parse(line);

				if (item == null || item.Name == "." || item.Name == "..")
				{
					if (Ftp.TraceEnabled)
						Ftp.Trace("Skipped directory list line - " + line);
					continue;
				}

				items.Add(item);
			}

			return (DirectoryListItem[])items.ToArray(typeof(DirectoryListItem));
		}

		/// <summary>
		/// Parse one line of a directory listing.
		/// </summary>
		/// <param name="directoryListItem">The listing line.</param>
		/// <returns>The listing entry.</returns>
		public static DirectoryListItem ParseDirectoryListItem(string directoryListItem)
		{
			DirectoryListItem item = Parse(directoryListItem);

			if (item == null)
			{
				string message = "The directory list line is not recognised - " + directoryListItem;
				Ftp.Trace(message);
				throw new FtpException(message);
			}

			return item;
		}

		/// <summary>
		/// Returns null for a line in neither form.
		/// </summary>
		private static DirectoryListItem Parse(string line)
		{
			if (line == null)
				return null;

			line = line.Trim('\r', '\n');

			Match match = unixRegex.Match(line);
			if (match.Success)
			{
				string name = match.Groups["name"].Value;
				string type = match.Groups["type"].Value;

				// A link is listed as "name -> target".
				if (type == "l" && name.IndexOf(" -> ") > 0)
					name = name.Substring(0, name.IndexOf(" -> "));

				return new DirectoryListItem(name, type == "d" ? DirectoryListItemType.Directory : DirectoryListItemType.File,
					match.Groups["date"].Value, match.Groups["time"].Value, long.Parse(match.Groups["size"].Value), match.Groups["permissions"].Value);
			}

			match = msdosRegex.Match(line);
			if (match.Success)
			{
				bool isDirectory = match.Groups["dir"].Success;

				return new MSDOSDirectoryListItem(match.Groups["date"].Value, match.Groups["time"].Value, isDirectory,
					isDirectory ? 0 : long.Parse(match.Groups["size"].Value), match.Groups["name"].Value);
			}

			return null;
		}
	}
}
