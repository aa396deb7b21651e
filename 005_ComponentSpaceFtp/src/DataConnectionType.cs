namespace ComponentSpace.Ftp
{
	/// <summary>
	/// The type of data connection.
	/// </summary>
	public enum DataConnectionType
	{
		/// <summary>
		/// Outbound first, falling back to inbound, and then whichever last worked.
		/// </summary>
		Auto		=	0,
		/// <summary>
		/// The server connects to the client (PORT).
		/// </summary>
		Inbound		=	1,
		/// <summary>
		/// The client connects to the server (PASV).
		/// </summary>
		Outbound	=	2
	}
}
