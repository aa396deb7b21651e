using System;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;

namespace ComponentSpace.Ftp.Commands
{
	/// <summary>
	/// The Port command encapsultes an FTP PORT command.
	/// </summary>
	public class PortCommand : FtpCommand
	{
		private IPEndPoint hostPort;

		/// <summary>
		/// Constructor.
		/// </summary>
		public PortCommand() : base(portCommandType) {}

		/// <summary>
		/// Construct the port command from the specified command string.
		/// </summary>
		/// <param name="command">The string value to initialize the command.</param>
		public PortCommand(string command) : base(portCommandType)
		{
			// The parameters must hold at least six digit runs: four address bytes and then two
			// port bytes.
			hostPort = ParseHostPort(ParseParameters(command));
		}

		/// <summary>
		/// Get or set the host port.
		/// </summary>
		public IPEndPoint HostPort
		{
			get
			{
				return hostPort;
			}
			set
			{
				hostPort = value;
			}
		}

		/// <summary>
		/// Convert the command to a string representation.
		/// </summary>
		/// <returns>The string value.</returns>
		public override String ToString()
		{
			StringBuilder stringBuilder = new StringBuilder();
			stringBuilder.Append(base.ToString());
			stringBuilder.Append(" ");

			// Expects a dotted IPv4 address, which becomes four comma-separated fields.
			string hostAddressString = hostPort.Address.ToString();

			Regex re = new Regex(@"\.");

			stringBuilder.Append(re.Replace(hostAddressString, ","));
			stringBuilder.Append(",");
			// The port is split into high and low bytes: 1025 becomes "4,1".
			stringBuilder.AppendFormat("{0},{1}", (hostPort.Port >> 8) & 0xFF, hostPort.Port & 0xFF);
			stringBuilder.Append(lineTerminator);

			return stringBuilder.ToString();
		}
	}
}
