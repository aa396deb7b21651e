/*
 * Supplies what the tests share: connection settings read from environment variables with local
 * defaults, a connect helper, unique names, deterministic test data, and a one-time dismissal of
 * the library's evaluation notice. Every test class joins the "ftp" collection, so the notice is
 * dismissed once before any of them runs.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using ComponentSpace.Ftp;
using ComponentSpace.Ftp.Proxy;
using Xunit;

// The servers that .ci/start-ftp starts on this machine; environment variables may point elsewhere.
static class Server
{
    public static readonly string Host = Env("FTP_HOST", "127.0.0.1");
    /// <summary>
    /// int.Parse runs while the class is initialized, so a non-numeric port variable makes the
    /// first use of Server throw.
    /// </summary>
    public static readonly int Port = int.Parse(Env("FTP_PORT", "2121"));
    public static readonly string User = Env("FTP_USER", "ftpuser");
    public static readonly string Password = Env("FTP_PASSWORD", "ftppass");
    public static readonly int SocksPort = int.Parse(Env("FTP_SOCKS_PORT", "1080"));
    public static readonly int SocksAuthPort = int.Parse(Env("FTP_SOCKS_AUTH_PORT", "1081"));
    public static readonly string ProxyUser = Env("FTP_PROXY_USER", "proxyuser");
    public static readonly string ProxyPassword = Env("FTP_PROXY_PASSWORD", "proxypass");
    public static readonly int HttpProxyPort = int.Parse(Env("FTP_HTTP_PROXY_PORT", "8888"));

    /// <summary>
    /// A set environment variable always wins, and the default is used only when it is absent.
    /// </summary>
    static string Env(string name, string value) => Environment.GetEnvironmentVariable(name) ?? value;

    public static FtpClient Connect(ProxySettings proxySettings = null)
    {
        var client = new FtpClient { ProxySettings = proxySettings };
        client.Connect(Host, Port, User, Password);
        // Binary mode is set after login, so byte comparisons are not changed by line-end
        // conversion.
        client.RemoteFile.TransferMode = TransferMode.Binary;
        return client;
    }

    /// <summary>
    /// The result is "t" followed by 10 hex digits of a new GUID and the extension, so names start
    /// with a letter and do not clash between tests.
    /// </summary>
    public static string NewName(string extension = "") => "t" + Guid.NewGuid().ToString("N").Substring(0, 10) + extension;

    /// <summary>
    /// The data is deterministic, so two calls with one length compare equal. The i / 256 term
    /// shifts each 256-byte block: byte 0 is 0 and byte 256 is 1793 mod 256, which is 1. A copy
    /// misplaced by 256 bytes therefore does not match.
    /// </summary>
    public static byte[] Data(int length) => Enumerable.Range(0, length).Select(i => (byte)(i * 7 + i / 256)).ToArray();

    public static byte[] Download(FtpClient client, string path)
    {
        var data = new MemoryStream();
        client.RemoteFile.Download(path, data);
        return data.ToArray();
    }
}

// The library shows its evaluation notice once per process. This fixture meets it first and
// dismisses it as a user would: it finds the notice window and clicks its OK button.
public class NoticeFixture
{
    public static int Dismissed;

    public NoticeFixture()
    {
        // The watcher starts before the first client, so it is already polling when the notice
        // appears.
        var watcher = new Thread(ClickOk) { IsBackground = true };
        watcher.Start();
        var first = new Thread(() => new FtpClient().Dispose());
        first.Start();
        // The first client is built on its own thread and joined with a limit, so an undismissed
        // notice fails the run after 60 seconds instead of hanging it.
        Assert.True(first.Join(60000), "the evaluation notice was not dismissed");
    }

    static void ClickOk()
    {
        // 600 passes of 100 ms give about 60 seconds, the same limit as the join above.
        for (int i = 0; i < 600; i++, Thread.Sleep(100))
        {
            try
            {
                var notice = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Text == "FTP Class Library" && f.Visible);
                var ok = notice?.Controls.OfType<Button>().FirstOrDefault(b => b.Text == "OK");
                if (ok == null) continue;
                // The click runs through Invoke on the thread that owns the form, not on the
                // watcher thread.
                notice.Invoke((MethodInvoker)ok.PerformClick);
                Interlocked.Increment(ref Dismissed);
                return;
            }
            catch (InvalidOperationException) { } // the open forms changed while being read
        }
    }
}

/// <summary>
/// xUnit creates one NoticeFixture for every class in the "ftp" collection and runs those classes
/// one after another, not in parallel.
/// </summary>
[CollectionDefinition("ftp")]
public class FtpCollection : ICollectionFixture<NoticeFixture> { }
