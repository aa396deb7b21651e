using ComponentSpace.Ftp.Proxy.Http;
using ComponentSpace.Ftp.Proxy.Socks4;
using ComponentSpace.Ftp.Proxy.Socks5;

namespace ComponentSpace.Ftp.Proxy
{
	/// <summary>
	/// The proxy client factory.
	/// </summary>
	internal class ProxyClientFactory
	{
		// ensure no instances can be created.
		private ProxyClientFactory()
		{
		}

		/// <summary>
		/// Creates the proxy client.
		/// </summary>
		/// <param name="proxySettings">The proxy settings.</param>
		/// <returns>The proxy client instance.</returns>
		public static IProxyClient CreateProxyClient(ProxySettings proxySettings)
		{
			// Only type, address and port are passed on; the user name and password are not used
			// when the client is created.
			return CreateProxyClient(proxySettings.ProxyType, proxySettings.ProxyAddress, proxySettings.ProxyPort);
		}

		/// <summary>
		/// Creates the proxy client.
		/// </summary>
		/// <param name="proxyType">The proxy type.</param>
		/// <param name="proxyAddress">The proxy address.</param>
		/// <param name="proxyPort">The proxy port.</param>
		/// <returns>The proxy client instance.</returns>
		public static IProxyClient CreateProxyClient(ProxyType proxyType, string proxyAddress, int proxyPort)
		{
			switch (proxyType)
			{
				case ProxyType.Http:
				{
					return new HttpProxyClient(proxyAddress, proxyPort);
				}

				case ProxyType.Socks4:
				{
					return new Socks4Client(proxyAddress, proxyPort);
				}

				// SOCKS4A uses the SOCKS4 client with the host-name fallback turned on.
				case ProxyType.Socks4A:
				{
					return new Socks4Client(proxyAddress, proxyPort, true);
				}

				case ProxyType.Socks5:
				{
					return new Socks5Client(proxyAddress, proxyPort);
				}

				// Reached for ProxyType.None as well as for unknown values.
				default:
				{
					string message = "The proxy type is unknown.";
					Proxy.Trace(message);
					throw new ProxyException(message);
				}
			}
		}
	}
}
