using System;
using System.Net;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// WebRequest factory class to create instances of FtpWebRequest.
	/// </summary>
	public class FtpWebRequestCreator : IWebRequestCreate
	{
		public FtpWebRequestCreator()
		{
		}

		/// <summary>
		/// Create a new instance of FtpWebRequest.
		/// </summary>
		/// <param name="uri"> URL</param>
		/// <returns></returns>
		public WebRequest Create(Uri uri)
		{
			// Throws FtpException for non-FTP URIs, because the constructor checks the scheme.
			return new FtpWebRequest(uri);
		}
	}
}
