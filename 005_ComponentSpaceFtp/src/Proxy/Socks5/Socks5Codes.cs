namespace ComponentSpace.Ftp.Proxy.Socks5
{
	/// <summary>
	/// The SOCKS 5 command code (RFC 1928).
	/// </summary>
	internal enum CommandCode : byte
	{
		Connect						= 1,
		Bind						= 2,
		UdpAssociate				= 3
	}

	/// <summary>
	/// The SOCKS 5 reply code (RFC 1928).
	/// </summary>
	internal enum ReplyCode : byte
	{
		RequestGranted				= 0,
		GeneralFailure				= 1,
		ConnectionNotAllowed		= 2,
		NetworkUnreachable			= 3,
		HostUnreachable				= 4,
		ConnectionRefused			= 5,
		TtlExpired					= 6,
		CommandNotSupported			= 7,
		AddressTypeNotSupported		= 8
	}

	/// <summary>
	/// The SOCKS 5 address type (RFC 1928).
	/// </summary>
	internal enum AddressType : byte
	{
		IPv4						= 1,
		DomainName					= 3,
		IPv6						= 4
	}

	/// <summary>
	/// The SOCKS 5 authentication method (RFC 1928).
	/// </summary>
	internal enum MethodType : byte
	{
		NoAuthenticationRequired	= 0,
		Gssapi						= 1,
		UsernamePassword			= 2,
		NoAcceptableMethods			= 0xFF
	}

	/// <summary>
	/// The SOCKS 5 username/password authentication status (RFC 1929); any value but 0 is a
	/// failure.
	/// </summary>
	internal enum AuthenticationStatus : byte
	{
		Succeeded					= 0
	}
}
