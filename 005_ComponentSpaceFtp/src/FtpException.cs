#region Using directives

using System;
using ComponentSpace.Ftp.Commands;

#endregion

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Provides FTP client exception information.
	/// </summary>
	[Serializable]
	public class FtpException : ApplicationException
	{
        /// <summary>
        /// Only the reply constructor assigns this field, so it stays null when the failure came
        /// from a message alone or from an inner exception.
        /// </summary>
        private FtpCommandReply ftpCommandReply;

        /// <summary>
		/// Initializes a new instance of the FtpException class.
		/// </summary>
		/// <param name="message">The exception message.</param>
        internal FtpException(string message) :
			base(message)
		{
		}

        /// <summary>
		/// Initializes a new instance of the FtpException class.
		/// </summary>
		/// <param name="message">The exception message.</param>
		/// <param name="innerException">The inner exception.</param>
        internal FtpException(string message, Exception innerException) :
			base(message, innerException)
		{
		}

        /// <summary>
		/// Initializes a new instance of the FtpException class.
		/// </summary>
		/// <param name="message">The exception message.</param>
		/// <param name="ftpCommandReply">The FTP command reply.</param>
        internal FtpException(string message, FtpCommandReply ftpCommandReply) :
			base(message)
            {
                // This overload passes no inner exception, so the server reply is the only
                // recorded cause.
                this.ftpCommandReply = ftpCommandReply;
            }

        /// <summary>
        /// Gets the FTP command reply.
        /// </summary>
        public FtpCommandReply FtpCommandReply
        {
            // Callers must check for null before reading the reply.
            get
            {
                return ftpCommandReply;
            }
        }
	}
}
