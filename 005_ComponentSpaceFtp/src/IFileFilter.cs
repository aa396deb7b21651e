namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Selects the files that a multiple file transfer includes.
	/// </summary>
	public interface IFileFilter
	{
		/// <summary>
		/// Is the remote file to be downloaded?
		/// </summary>
		/// <param name="directoryListItem">The remote file's listing item.</param>
		/// <returns>True to download the file.</returns>
		bool IsFileToBeDownloaded(DirectoryListItem directoryListItem);

		/// <summary>
		/// Is the local file to be uploaded?
		/// </summary>
		/// <param name="fileName">The local file name.</param>
		/// <returns>True to upload the file.</returns>
		bool IsFileToBeUploaded(string fileName);
	}
}
