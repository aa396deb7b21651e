using System;

namespace ComponentSpace.Ftp.Proxy
{
	/// <summary>
	/// Proxy exception.
	/// </summary>
	[Serializable]
	internal class ProxyException : ApplicationException
	{
		/// <summary>
		/// Constructs a proxy exception.
		/// </summary>
		/// <param name="message">The message.</param>
		internal ProxyException(string message)
			: base(message)
		{
		}

		/// <summary>
		/// Constructs a proxy exception.
		/// </summary>
		/// <param name="message">The message.</param>
		/// <param name="innerException">The original exception.</param>
		internal ProxyException(string message, Exception innerException)
			: base(message, innerException)
		{
		}
	}
}
