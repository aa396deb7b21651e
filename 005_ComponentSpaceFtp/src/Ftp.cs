using System;
using System.Diagnostics;
using System.Threading;
using System.Windows.Forms;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Provides the library's tracing and its evaluation notice.
	/// </summary>
	internal class Ftp
	{
		/// <summary>
		/// Configured by the switch name in the application configuration; when disabled, all
		/// tracing here is skipped.
		/// </summary>
		internal static BooleanSwitch traceSwitch = new BooleanSwitch("ComponentSpace.Ftp", "FTP Class Library");

		private const string nagCaption = "FTP Class Library";
		private const string nagText = "This is an evaluation copy of the FTP Class Library.";

		private static readonly object nagLock = new object();
		private static bool nagShown;

		/// <summary>
		/// Indicates if the trace switch is enabled.
		/// </summary>
		/// <value>True if enabled.</value>
		public static bool TraceEnabled
		{
			get { return traceSwitch.Enabled; }
		}

		/// <summary>
		/// Writes the text to the trace log.
		/// </summary>
		/// <param name="text">The text.</param>
		public static void Trace(string text)
		{
			if (!traceSwitch.Enabled)
				return;
			System.Diagnostics.Trace.WriteLine(text);
			System.Diagnostics.Trace.Flush();
		}

		/// <summary>
		/// Shows the evaluation notice the first time it is called in the process. Callers on
		/// other threads wait until it has been dismissed.
		/// </summary>
		public static void ShowNagDialog()
		{
			lock (nagLock)
			{
				if (nagShown)
					return;

				// The message box is a form with its own message loop, so it runs on a thread of
				// its own; a call from a thread-pool thread then works like one from a UI thread.
				Exception exception = null;
				Thread thread = new Thread(delegate()
				{
					try
					{
						MessageBox.Show(nagText, nagCaption, MessageBoxButtons.OK, MessageBoxIcon.Information);
					}
					catch (Exception e)
					{
						exception = e;
					}
				});
				thread.SetApartmentState(ApartmentState.STA);
				thread.Start();
				thread.Join();

				if (exception != null)
				{
					Trace("Failed to show the evaluation notice - " + exception.ToString());
					throw new FtpException("Failed to show the evaluation notice - " + exception.Message, exception);
				}

				nagShown = true;
			}
		}
	}
}
