namespace ComponentSpace.Ftp.Proxy.Socks4
{
	/// <summary>
	/// The SOCKS 4 command code.
	/// </summary>
	internal enum CommandCode : byte
	{
		/// <summary>
		/// Establish a TCP/IP stream connection.
		/// </summary>
		Connect						= 1,
		/// <summary>
		/// Establish a TCP/IP port binding.
		/// </summary>
		Bind						= 2
	}

	/// <summary>
	/// The SOCKS 4 reply code.
	/// </summary>
	internal enum ReplyCode : byte
	{
		/// <summary>
		/// Request granted.
		/// </summary>
		RequestGranted				= 90,
		/// <summary>
		/// Request rejected or failed.
		/// </summary>
		RequestRejectedOrFailed		= 91,
		/// <summary>
		/// Request rejected because the proxy cannot reach the client's identd.
		/// </summary>
		IdentdUnreachable			= 92,
		/// <summary>
		/// Request rejected because identd reported a different user id.
		/// </summary>
		IdentdUserMismatch			= 93
	}
}
