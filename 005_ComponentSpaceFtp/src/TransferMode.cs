namespace ComponentSpace.Ftp
{
	/// <summary>
	/// The file transfer mode.
	/// </summary>
	public enum TransferMode
	{
		/// <summary>
		/// ASCII text (TYPE A).
		/// </summary>
		Ascii	=	0,
		/// <summary>
		/// Binary image (TYPE I).
		/// </summary>
		Binary	=	1
	}
}
