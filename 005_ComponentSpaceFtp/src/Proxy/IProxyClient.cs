using System.Net.Sockets;

namespace ComponentSpace.Ftp.Proxy
{
	/// <summary>
	/// A client that connects to a server through a proxy server.
	/// </summary>
	internal interface IProxyClient
	{
		/// <summary>
		/// Send timeout in milliseconds.
		/// </summary>
		int SendTimeout { get; set; }

		/// <summary>
		/// Receive timeout in milliseconds.
		/// </summary>
		int ReceiveTimeout { get; set; }

		/// <summary>
		/// Connect to the server through the proxy server.
		/// </summary>
		/// <param name="serverAddress">The server address.</param>
		/// <param name="serverPort">The server port number.</param>
		/// <param name="userName">The user name in case authentication is required.</param>
		/// <param name="password">The password in case authentication is required.</param>
		/// <returns>The connection, ready to carry the server's traffic.</returns>
		TcpClient Connect(string serverAddress, int serverPort, string userName, string password);
	}
}
