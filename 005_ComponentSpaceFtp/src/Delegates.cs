namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Handles the completion of an asynchronous operation.
	/// </summary>
	public delegate void FtpOperationCompletedEventHandler(object sender, FtpOperationCompletedEventArgs e);

	/// <summary>
	/// Handles a command trace entry.
	/// </summary>
	public delegate void CommandTracedEventHandler(object sender, CommandTracedEventArgs e);

	/// <summary>
	/// Handles the progress of a data transfer.
	/// </summary>
	public delegate void DataTransferredEventHandler(object sender, DataTransferredEventArgs e);

	/// <summary>
	/// Handles a directory listing line as it is received.
	/// </summary>
	public delegate void ListLineAvailableEventHandler(object sender, ListLineAvailableEventArgs e);

	/// <summary>
	/// Handles a file or directory processed by a multiple file operation.
	/// </summary>
	public delegate void MultiFileEventHandler(object sender, MultiFileEventArgs e);
}
