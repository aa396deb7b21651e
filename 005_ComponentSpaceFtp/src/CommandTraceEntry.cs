using System;

namespace ComponentSpace.Ftp
{
	/// <summary>
	/// Indicates the command trace entry type.
	/// </summary>
	public enum CommandTraceEntryType
	{
		/// <summary>
		/// Command has been sent.
		/// </summary>
		Command		=	0,
		/// <summary>
		/// Command response has been received.
		/// </summary>
		Response	=	1,
		/// <summary>
		/// Command reply has been received (the same entries as Response).
		/// </summary>
		CommandReply	=	Response,
		/// <summary>
		/// The command connection's state has changed.
		/// </summary>
		Status		=	2,
		/// <summary>
		/// The data connection's state has changed.
		/// </summary>
		DataConnection	=	3
	}

	/// <summary>
	/// Arguments for the CommandTraced event.
	/// </summary>
	public class CommandTracedEventArgs : EventArgs
	{
		/// <summary>
		/// Tells whether traceText is a command sent or a response received.
		/// </summary>
		private CommandTraceEntryType	commandTraceEntryType;
		private string						traceText;

		internal CommandTracedEventArgs (CommandTraceEntryType commandTraceEntryType, string traceText)
		{
			this.commandTraceEntryType = commandTraceEntryType;
			this.traceText = traceText;
		}

		/// <summary>
		/// Gets the command trace entry type.
		/// </summary>
		/// <value>The command trace entry type.</value>
		public CommandTraceEntryType CommandTraceEntryType
		{
			get { return commandTraceEntryType; }
		}

		/// <summary>
		/// Gets the trace text.
		/// </summary>
		/// <value>The trace text.</value>
		public string TraceText
		{
			get { return traceText; }
		}
	}
}
