using System;
using System.Text.RegularExpressions;
using ComponentSpace.Ftp;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The command reply class encapsulates an FTP command reply.
	/// </summary>
	public class FtpCommandReply
	{
		// Reply digit meanings.
		private const int positivePreliminaryDigit	= 1;
		private const int positiveCompletionDigit	= 2;
		private const int positiveIntermediateDigit	= 3;
		private const int transientNegativeDigit	= 4;
		private const int permanentNegativeDigit	= 5;

		// Reply codes.
		internal const int transferAbortedReplyCode	= 426;

		// Member data.
		int		replyCode;
		string	text;

		/// <summary>
		/// Constructor.
		/// </summary>
		public FtpCommandReply()
		{
			Ftp.ShowNagDialog();
		}

		/// <summary>
		/// Constructor that parses a string to extract the reply and text.
		/// </summary>
		/// <param name="reply">The command reply string.</param>
		public FtpCommandReply(string reply)
		{
			// The run of digits that starts the reply is taken as the reply code; a reply that
			// does not start with a digit throws.
			Regex re = new Regex(@"^\d+");
			Match match = re.Match(reply);

			if (!match.Success)
			{
				string message = "The reply syntax is invalid - " + reply;

				Ftp.Trace(message);

				throw new FtpException(message);
			}

			try
			{
				// A digit run too long for int makes int.Parse throw, which is rewrapped as
				// FtpException.
				replyCode = int.Parse(match.Value);
			}
			catch (Exception exception)
			{
				string message = "The reply code syntax is invalid - " + reply;

				Ftp.Trace(message);

				throw new FtpException(message, exception);
			}

			// Extract the text that comes after this match.
			this.text = reply.Substring(match.Index + match.Length);
		}

		/// <summary>
		/// Get or set the reply code.
		/// </summary>
		public int ReplyCode
		{
			get
			{
				return replyCode;
			}
			set
			{
				replyCode = value;
			}
		}

		/// <summary>
		/// Get or set the text.
		/// </summary>
		public string Text
		{
			get
			{
				return text;
			}
			set
			{
				text = value;
			}
		}

		/// <summary>
		/// Is the reply a positive preliminary reply?
		/// </summary>
		/// <returns>A boolean indicating if the reply is a positive preliminary reply.</returns>
		public bool IsPositivePreliminaryReply()
		{
			// Integer division gives the first digit of a three-digit code: 150 / 100 = 1. The
			// default code of 0 matches none of these checks.
			return replyCode / 100 == positivePreliminaryDigit;
		}

		/// <summary>
		/// Is the reply a positive completion reply?
		/// </summary>
		/// <returns>A boolean indicating if the reply is a positi completion reply.</returns>
		public bool IsPositiveCompletionReply()
		{
			return replyCode / 100 == positiveCompletionDigit;
		}

		/// <summary>
		/// Is the reply a positive intermediate reply?
		/// </summary>
		/// <returns>A boolean indicating if the reply is a positive intermediate reply.</returns>
		public bool IsPositiveIntermediateReply()
		{
			return replyCode / 100 == positiveIntermediateDigit;
		}

		/// <summary>
		/// Is the reply a transient negative reply?
		/// </summary>
		/// <returns>A boolean indicating if the reply is a transient negative reply.</returns>
		public bool IsTransientNegativeReply()
		{
			return replyCode / 100 == transientNegativeDigit;
		}

		/// <summary>
		/// Is the reply a permanent negative reply?
		/// </summary>
		/// <returns>A boolean indicating if the reply is a permanent negative reply.</returns>
		public bool IsPermanentNegativeReply()
		{
			return replyCode / 100 == permanentNegativeDigit;
		}

		/// <summary>
		/// Convert the command reply to a string.
		/// </summary>
		/// <returns>The command reply string.</returns>
		public override string ToString()
		{
			// The text keeps the separator that followed the code, so code and text are joined
			// as they came and ended with CRLF.
			return replyCode.ToString() + text + FtpCommand.lineTerminator;
		}

		/// <summary>
		/// Convert the command reply to a string for trace purposes.
		/// </summary>
		/// <returns>The command reply string.</returns>
		public virtual string ToTraceString()
		{
			return ToString();
		}
	}
}
