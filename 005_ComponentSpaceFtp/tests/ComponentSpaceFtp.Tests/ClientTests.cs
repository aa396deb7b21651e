/*
 * Exercises each public job of the FTP client library against a live server, one test per job,
 * with setup and helpers taken from Server. A typical test connects through Server.Connect,
 * uploads data under a fresh name from Server.NewName, and reads it back to compare bytes. Tests
 * cover direct and proxied sessions, active and passive data connections, asynchronous Begin/End
 * calls, the WebRequest adapter, command tracing and the component wrapper. Each test works under
 * its own fresh names, so tests do not depend on files left by others.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using ComponentSpace.Ftp;
using ComponentSpace.Ftp.Proxy;
using Xunit;

// The jobs of the library, each through FtpClient as a caller uses it, against the local server.
[Collection("ftp")]
public class ClientTests
{
    /// <summary>
    /// A refused login is expected to surface as an FtpException carrying reply 530, and it must
    /// leave the client disconnected rather than half-open.
    /// </summary>
    [Fact]
    public void Connect_logs_in_and_a_wrong_password_throws()
    {
        using (var client = Server.Connect())
        {
            Assert.True(client.Connected);
            Assert.Equal("/", client.RemoteDirectory.GetCurrent());
            client.Disconnect();
            Assert.False(client.Connected);
        }
        using (var client = new FtpClient())
        {
            var e = Assert.Throws<FtpException>(() => client.Connect(Server.Host, Server.Port, Server.User, "wrong"));
            Assert.Equal(530, e.FtpCommandReply.ReplyCode);
            Assert.False(client.Connected);
        }
    }

    [Fact]
    public void Upload_then_download_returns_the_same_bytes()
    {
        // GetTempFileName creates an empty file for the source; the ".back" path is created by the
        // write two lines below.
        string local = Path.GetTempFileName(), back = local + ".back";
        File.WriteAllBytes(local, Server.Data(100000));
        // A longer file already at the target is replaced, not overwritten at its start.
        File.WriteAllBytes(back, Server.Data(150000));
        using (var client = Server.Connect())
        {
            string name = Server.NewName(".bin");
            // When a name is given, Upload is expected to return that same name as the stored
            // remote name.
            Assert.Equal(name, client.RemoteFile.Upload(local, name));
            // The target already holds 150000 bytes, so if the download only overwrote the start,
            // 50000 stale bytes would remain and the comparison below would fail.
            client.RemoteFile.Download(name, back);
        }
        Assert.Equal(File.ReadAllBytes(local), File.ReadAllBytes(back));
    }

    /// <summary>
    /// Server.Download uses whatever TransferMode is set, so the same file is read once as ASCII
    /// and once as binary. The binary read shows that the server stored bare LF line ends, and the
    /// ASCII read shows that CRLF comes back.
    /// </summary>
    [Fact]
    public void Ascii_mode_turns_line_ends_into_the_servers_and_back_to_crlf()
    {
        using (var client = Server.Connect())
        {
            string name = Server.NewName(".txt");
            client.RemoteFile.TransferMode = TransferMode.Ascii;
            client.RemoteFile.Upload(new MemoryStream(Encoding.ASCII.GetBytes("a\r\nb\r\n")), name);
            Assert.Equal("a\r\nb\r\n", Encoding.ASCII.GetString(Server.Download(client, name)));
            client.RemoteFile.TransferMode = TransferMode.Binary;
            Assert.Equal("a\nb\n", Encoding.ASCII.GetString(Server.Download(client, name)));
        }
    }

    [Fact]
    public void Append_adds_to_the_remote_file()
    {
        using (var client = Server.Connect())
        {
            string name = Server.NewName();
            client.RemoteFile.Upload(new MemoryStream(new byte[] { 1, 2 }), name);
            client.RemoteFile.Append(new MemoryStream(new byte[] { 3 }), name);
            // Two uploaded bytes plus one appended byte must give exactly {1, 2, 3}, with no
            // overwrite at offset 0.
            Assert.Equal(new byte[] { 1, 2, 3 }, Server.Download(client, name));
        }
    }

    [Fact]
    public void Restart_upload_and_download_continue_at_the_marker()
    {
        byte[] data = Server.Data(5000);
        using (var client = Server.Connect())
        {
            string name = Server.NewName();
            // Only the first 2000 of the 5000 bytes go up first, so the restart has 3000 bytes
            // left to send.
            client.RemoteFile.Upload(new MemoryStream(data.Take(2000).ToArray()), name);
            // The whole stream is passed from position 0 with marker 2000. A final file of exactly
            // the original 5000 bytes shows that the first 2000 bytes of the stream were skipped,
            // not sent twice.
            client.RemoteFile.RestartUpload(new MemoryStream(data), name, 2000);
            Assert.Equal(data, Server.Download(client, name));

            var partial = new MemoryStream();
            // After Write the stream's position is 3000, where the restarted download must
            // continue. The remaining 2000 bytes then complete the array.
            partial.Write(data, 0, 3000);
            client.RemoteFile.RestartDownload(name, partial, 3000);
            Assert.Equal(data, partial.ToArray());

            // To a local file: the bytes before the marker are kept.
            string local = Path.GetTempFileName();
            File.WriteAllBytes(local, data.Take(3000).ToArray());
            // The file path overload must keep the existing 3000 bytes and add only the remainder.
            client.RemoteFile.RestartDownload(name, local, 3000);
            Assert.Equal(data, File.ReadAllBytes(local));
        }
    }

    [Fact]
    public void Upload_without_a_name_stores_under_the_servers_unique_name()
    {
        using (var client = Server.Connect())
        {
            // A null remote name asks the server to choose a unique name, and the returned name is
            // the only way to find the file again.
            string name = client.RemoteFile.Upload(new MemoryStream(new byte[] { 42 }), null);
            Assert.False(string.IsNullOrEmpty(name));
            Assert.Equal(new byte[] { 42 }, Server.Download(client, name));
        }
    }

    [Fact]
    public void Rename_and_delete_change_what_exists()
    {
        using (var client = Server.Connect())
        {
            string name = Server.NewName(), renamed = Server.NewName();
            client.RemoteFile.Upload(new MemoryStream(new byte[] { 1 }), name);
            client.RemoteFile.Rename(name, renamed);
            Assert.False(client.RemoteFile.Exists(name));
            Assert.True(client.RemoteFile.Exists(renamed));
            client.RemoteFile.Delete(renamed);
            Assert.False(client.RemoteFile.Exists(renamed));
        }
    }

    [Fact]
    public void Modification_time_is_the_upload_time_in_utc()
    {
        using (var client = Server.Connect())
        {
            string name = Server.NewName();
            client.RemoteFile.Upload(new MemoryStream(new byte[] { 1 }), name);
            // The window is plus or minus one minute around the current UTC time, which allows for
            // clock differences and transfer time.
            Assert.InRange(client.RemoteFile.GetModificationTime(name), DateTime.UtcNow.AddMinutes(-1), DateTime.UtcNow.AddMinutes(1));
        }
    }

    [Fact]
    public void Directories_are_made_changed_listed_and_removed()
    {
        using (var client = Server.Connect())
        {
            string dir = Server.NewName();
            var lines = new List<string>();
            // Every line of a listing is also raised through this event, so the collected lines
            // must equal the array that List returns.
            client.RemoteDirectory.ListLineAvailable += (s, e) => lines.Add(e.ListLine);

            Assert.False(client.RemoteDirectory.Exists(dir));
            client.RemoteDirectory.Make(dir);
            Assert.True(client.RemoteDirectory.Exists(dir));
            client.RemoteDirectory.Change(dir);
            Assert.Equal("/" + dir, client.RemoteDirectory.GetCurrent());
            client.RemoteFile.Upload(new MemoryStream(new byte[] { 1, 2, 3 }), "f.txt");
            // Cleared here so that only lines raised by the List call below are compared.
            lines.Clear();
            string[] listing = client.RemoteDirectory.List(null);
            Assert.Equal(listing, lines);
            // The directory holds only f.txt, so Single fails if the parser returns more or fewer
            // items. Its size must be the 3 uploaded bytes.
            var item = DirectoryListParser.ParseDirectoryList(listing).Single();
            Assert.Equal("f.txt", item.Name);
            Assert.Equal(3, item.Size);

            // The file is deleted and the client moves back to the parent before Remove, because
            // the test removes an empty directory from outside it.
            client.RemoteFile.Delete("f.txt");
            client.RemoteDirectory.ChangeToParent();
            Assert.Equal("/", client.RemoteDirectory.GetCurrent());
            client.RemoteDirectory.Remove(dir);
            Assert.False(client.RemoteDirectory.Exists(dir));
        }
    }

    /// <summary>
    /// Downloads keep only names ending in ".txt", and uploads keep every name except "skip.txt".
    /// </summary>
    class TxtOnly : IFileFilter
    {
        public bool IsFileToBeDownloaded(DirectoryListItem item) => item.Name.EndsWith(".txt");
        public bool IsFileToBeUploaded(string fileName) => fileName != "skip.txt";
    }

    [Fact]
    public void MultiFile_uploads_downloads_and_removes_a_tree()
    {
        string local = Path.Combine(Path.GetTempPath(), Server.NewName()), back = local + "-back";
        Directory.CreateDirectory(Path.Combine(local, "sub"));
        foreach (var f in new[] { "a.txt", "b.log", "skip.txt", "c.dat", Path.Combine("sub", "d.txt") })
            File.WriteAllText(Path.Combine(local, f), f);
        using (var client = Server.Connect())
        {
            string dir = Server.NewName();
            var uploaded = new List<string>();
            client.MultiFile.FileUploaded += (s, e) => uploaded.Add(e.RemotePath);
            // The regex passes a.txt, b.log, skip.txt and sub/d.txt, and TxtOnly then drops
            // skip.txt. That leaves the three expected remote paths, which use "/" under the
            // remote root whatever the local separator is.
            client.MultiFile.Upload(local, dir, true, new Regex(@"\.(txt|log)$"), new TxtOnly());
            Assert.Equal(new[] { dir + "/a.txt", dir + "/b.log", dir + "/sub/d.txt" }, uploaded.OrderBy(p => p));

            // With no regex, only TxtOnly filters the download. It keeps a.txt and sub/d.txt and
            // drops b.log.
            client.MultiFile.Download(dir, back, true, null, new TxtOnly());
            Assert.Equal(new[] { "a.txt", Path.Combine("sub", "d.txt") },
                Directory.GetFiles(back, "*", SearchOption.AllDirectories).Select(p => p.Substring(back.Length + 1)).OrderBy(p => p));
            Assert.Equal("a.txt", File.ReadAllText(Path.Combine(back, "a.txt")));

            // Remove is expected to delete the whole remote tree, files and subfolders included,
            // in one call.
            client.MultiFile.Remove(dir);
            Assert.False(client.RemoteDirectory.Exists(dir));
        }
    }

    /// <summary>
    /// The local root holds no files of its own, only "sub". The upload must still create the
    /// remote root so that dir/sub/d.txt can be stored.
    /// </summary>
    [Fact]
    public void MultiFile_upload_makes_a_folder_that_holds_only_a_subfolder_with_files()
    {
        string local = Path.Combine(Path.GetTempPath(), Server.NewName());
        Directory.CreateDirectory(Path.Combine(local, "sub"));
        File.WriteAllText(Path.Combine(local, "sub", "d.txt"), "d");
        using (var client = Server.Connect())
        {
            string dir = Server.NewName();
            client.MultiFile.Upload(local, dir, true, null, null);
            Assert.Equal(Encoding.ASCII.GetBytes("d"), Server.Download(client, dir + "/sub/d.txt"));
            client.MultiFile.Remove(dir);
        }
    }

    [Fact]
    public void BeginConnect_raises_ConnectCompleted_and_EndConnect_finishes()
    {
        using (var client = new FtpClient())
        using (var done = new ManualResetEvent(false))
        {
            object state = null;
            // The handler finishes the operation with EndConnect and then signals the waiting test
            // thread. The state object must come back unchanged through AsyncResult.
            client.ConnectCompleted += (s, e) => { state = e.AsyncResult.AsyncState; client.EndConnect(e.AsyncResult); done.Set(); };
            client.BeginConnect(Server.Host, Server.Port, Server.User, Server.Password, (object)"state");
            // Thirty seconds is the limit before the test fails instead of hanging when the event
            // is never raised.
            Assert.True(done.WaitOne(30000));
            Assert.Equal("state", state);
            Assert.True(client.Connected);
        }
    }

    [Fact]
    public void BeginList_and_EndList_return_the_listing()
    {
        using (var client = Server.Connect())
        {
            string name = Server.NewName();
            client.RemoteFile.Upload(new MemoryStream(new byte[] { 1 }), name);
            IAsyncResult result = client.RemoteFile.BeginList(name, null, null);
            // The list was started for one file name, so EndList must return a listing that
            // includes it.
            Assert.Contains(name, client.RemoteFile.EndList(result));
        }
    }

    [Theory]
    [InlineData(DataConnectionType.Inbound)]
    [InlineData(DataConnectionType.Outbound)]
    public void Active_and_passive_data_connections_transfer(DataConnectionType type)
    {
        var trace = new List<string>();
        using (var client = Server.Connect())
        {
            client.DataConnectionType = type;
            client.CommandTraced += (s, e) => trace.Add(e.TraceText);
            string name = Server.NewName();
            client.RemoteFile.Upload(new MemoryStream(Server.Data(40000)), name);
            Assert.Equal(Server.Data(40000), Server.Download(client, name));
        }
        // Inbound connections must be announced with PORT, outbound ones with PASV, and the other
        // command must never appear in the trace.
        Assert.Contains(trace, t => t.StartsWith(type == DataConnectionType.Inbound ? "PORT" : "PASV"));
        Assert.DoesNotContain(trace, t => t.StartsWith(type == DataConnectionType.Inbound ? "PASV" : "PORT"));
    }

    /// <summary>
    /// The two unauthenticated ports take null credentials, and only the SOCKS 5 authenticated port
    /// gets a user name and password.
    /// </summary>
    public static IEnumerable<object[]> Proxies() => new[]
    {
        new object[] { ProxyType.Socks4, Server.SocksPort, null, null },
        new object[] { ProxyType.Socks5, Server.SocksPort, null, null },
        new object[] { ProxyType.Socks5, Server.SocksAuthPort, Server.ProxyUser, Server.ProxyPassword },
        new object[] { ProxyType.Http, Server.HttpProxyPort, null, null },
    };

    [Theory]
    [MemberData(nameof(Proxies))]
    public void Transfers_work_through_a_proxy(ProxyType type, int port, string user, string password)
    {
        var proxy = new ProxySettings { ProxyType = type, ProxyAddress = Server.Host, ProxyPort = port, UserName = user, Password = password };
        using (var client = Server.Connect(proxy))
        {
            string name = Server.NewName();
            client.RemoteFile.Upload(new MemoryStream(Server.Data(3000)), name);
            Assert.Equal(Server.Data(3000), Server.Download(client, name));
        }
    }

    [Fact]
    public void Socks5_proxy_connects_to_an_IPv6_address()
    {
        // No FTP server listens on ::1 here, so a listener stands for it and sends a greeting.
        var listener = new TcpListener(IPAddress.IPv6Loopback, 0);
        listener.Start();
        try
        {
            // The accept is started before Connect, so the connection relayed by the proxy is
            // taken up while Connect runs.
            var accepted = listener.AcceptTcpClientAsync();
            var proxy = new ProxySettings { ProxyType = ProxyType.Socks5, ProxyAddress = Server.Host, ProxyPort = Server.SocksAuthPort, UserName = Server.ProxyUser, Password = Server.ProxyPassword };
            using (var connection = new FtpCommandConnection { ProxySettings = proxy })
            {
                connection.Connect("::1", ((IPEndPoint)listener.LocalEndpoint).Port);
                using (var server = accepted.Result)
                    server.GetStream().Write(Encoding.ASCII.GetBytes("220 ready\r\n"), 0, 11);
                Assert.Equal(220, connection.Receive().ReplyCode);
            }
        }
        finally
        {
            listener.Stop();
        }
    }

    [Fact]
    public void FtpWebRequest_stores_and_retrieves_through_WebRequest_Create()
    {
        string prefix = "ftp://" + Server.Host + ":" + Server.Port + "/";
        // Registering the prefix makes WebRequest.Create return the library's request type for
        // these URIs, which the next assertion checks.
        WebRequest.RegisterPrefix(prefix, new FtpWebRequestCreator());
        string uri = prefix + Server.NewName();
        var credentials = new NetworkCredential(Server.User, Server.Password);

        var store = WebRequest.Create(uri);
        Assert.IsType<ComponentSpace.Ftp.FtpWebRequest>(store);
        store.Method = "STOR";
        store.Credentials = credentials;
        using (var stream = store.GetRequestStream())
            stream.Write(Server.Data(5000), 0, 5000);
        // Closing the response after the stream is written completes the store before the same URI
        // is read back.
        store.GetResponse().Close();

        var retrieve = WebRequest.Create(uri);
        retrieve.Credentials = credentials;
        // No Method is set for the retrieve. GetRequestStream is still called before GetResponse,
        // and the next test shows that a missing file fails at this call.
        retrieve.GetRequestStream();
        var response = retrieve.GetResponse();
        var data = new MemoryStream();
        response.GetResponseStream().CopyTo(data);
        response.Close();
        Assert.Equal(Server.Data(5000), data.ToArray());
    }

    [Fact]
    public void FtpWebRequest_for_a_missing_file_throws_and_closes_its_session()
    {
        string prefix = "ftp://" + Server.Host + ":" + Server.Port + "/";
        WebRequest.RegisterPrefix(prefix, new FtpWebRequestCreator());
        var retrieve = WebRequest.Create(prefix + Server.NewName());
        retrieve.Credentials = new NetworkCredential(Server.User, Server.Password);
        Assert.Throws<WebException>(() => retrieve.GetRequestStream());
        // The request's client is internal: the failed request must not leave it connected.
        var client = (FtpClient)typeof(ComponentSpace.Ftp.FtpWebRequest).GetProperty("FtpClient", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(retrieve);
        Assert.False(client.Connected);
    }

    [Fact]
    public void CommandTraced_reports_status_commands_with_masked_password_and_replies()
    {
        var trace = new List<CommandTracedEventArgs>();
        using (var client = new FtpClient())
        {
            client.CommandTraced += (s, e) => trace.Add(e);
            client.Connect(Server.Host, Server.Port, Server.User, Server.Password);
            client.RemoteDirectory.List(null);
        }
        // The first entry is expected to be a status entry, logged before any command is sent.
        Assert.Equal(CommandTraceEntryType.Status, trace[0].CommandTraceEntryType);
        Assert.Contains(trace, e => e.CommandTraceEntryType == CommandTraceEntryType.Command && e.TraceText == "USER " + Server.User + "\r\n");
        // The PASS command must appear only with its argument masked, and the next check confirms
        // that the real password occurs in no trace text.
        Assert.Contains(trace, e => e.CommandTraceEntryType == CommandTraceEntryType.Command && e.TraceText.StartsWith("PASS ***"));
        Assert.DoesNotContain(trace, e => e.TraceText.Contains(Server.Password));
        Assert.Contains(trace, e => e.CommandTraceEntryType == CommandTraceEntryType.CommandReply && e.TraceText.StartsWith("230"));
        // A DataConnection entry is expected because the listing opens a data connection.
        Assert.Contains(trace, e => e.CommandTraceEntryType == CommandTraceEntryType.DataConnection);
    }

    [Fact]
    public void FtpClientComponent_uploads_and_downloads_with_progress()
    {
        using (var component = new FtpClientComponent { ServerAddress = Server.Host, Port = Server.Port, UserName = Server.User, Password = Server.Password, TransferMode = TransferMode.Binary })
        {
            long transferred = 0;
            component.DataTransferred += (s, e) => transferred = e.BytesTransferred;
            component.Connect();
            string name = Server.NewName();
            component.Upload(new MemoryStream(Server.Data(70000)), name);
            // The handler keeps the last reported count, which must equal the full 70000 bytes
            // once Upload returns.
            Assert.Equal(70000, transferred);
            var data = new MemoryStream();
            component.Download(name, data);
            Assert.Equal(Server.Data(70000), data.ToArray());
        }
    }

    /// <summary>
    /// Disposing the component alone must remove it from the container and raise Disposed.
    /// </summary>
    [Fact]
    public void FtpClientComponent_dispose_leaves_its_container_and_raises_Disposed()
    {
        using (var container = new Container())
        {
            var component = new FtpClientComponent();
            container.Add(component);
            bool disposed = false;
            component.Disposed += (s, e) => disposed = true;
            component.Dispose();
            Assert.True(disposed);
            Assert.Empty(container.Components);
        }
    }
}
