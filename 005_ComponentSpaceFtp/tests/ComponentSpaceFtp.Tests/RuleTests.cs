/*
 * Checks the rules the client's jobs depend on: how listing lines and reply lines are parsed, how
 * error replies become FtpException while the session stays usable, how host-port fields are read,
 * and how proxy refusals fail a connect. Parser and reply tests run on fixed strings, while the
 * others run through a live session from Server. The last test confirms that NoticeFixture's one
 * dismissal covers the whole process.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Threading.Tasks;
using ComponentSpace.Ftp;
using ComponentSpace.Ftp.Commands;
using ComponentSpace.Ftp.Proxy;
using Xunit;

// The rules the jobs rest on: listing and reply parsing, error replies, proxy refusals.
[Collection("ftp")]
public class RuleTests
{
    [Fact]
    public void Listing_parser_reads_unix_and_msdos_lines_and_skips_the_rest()
    {
        // Lines of two listing formats are mixed with lines the parser must skip: "total", the "."
        // and ".." entries, and text that fits no format.
        var items = DirectoryListParser.ParseDirectoryList(new[]
        {
            "total 12",
            "drwxr-xr-x   2 ftp      ftp          4096 Mar  4 17:31 .",
            "drwxr-xr-x   2 ftp      ftp          4096 Mar  4 17:31 ..",
            "drwxr-xr-x   2 ftp      ftp          4096 Jan 15  2005 docs",
            "-rw-r--r--   1 ftp      ftp          1234 Feb 29  2004 my file.txt",
            "lrwxrwxrwx   1 ftp                      7 Jan 15  2005 link -> target",
            "03-24-98  05:31PM       <DIR>          Old Dir",
            "11-02-2004  14:05                 2048 report.doc",
            "not a listing line",
        });
        Assert.Equal(new[] { "docs", "my file.txt", "link", "Old Dir", "report.doc" }, items.Select(i => i.Name));
        Assert.Equal(new[] { DirectoryListItemType.Directory, DirectoryListItemType.File, DirectoryListItemType.File,
            DirectoryListItemType.Directory, DirectoryListItemType.File }, items.Select(i => i.ItemType).ToArray());
        // The MS-DOS directory line has no size, so it is expected to report 0. The symbolic link
        // reports the 7 of its own entry.
        Assert.Equal(new long[] { 4096, 1234, 7, 0, 2048 }, items.Select(i => i.Size));
        Assert.Equal("rw-r--r--", items[1].Permissions);
        // A line with a year and no time gives midnight on that date, here a leap day.
        Assert.Equal(new DateTime(2004, 2, 29), items[1].DateTime);
        // The MS-DOS times with a PM suffix are read on a 12-hour clock, so 05:31PM becomes 17:31.
        // The two-digit year 98 becomes 1998.
        Assert.Equal(new DateTime(1998, 3, 24, 17, 31, 0), items[3].DateTime);
        Assert.Equal(new DateTime(2004, 11, 2, 14, 5, 0), items[4].DateTime);
        Assert.IsType<MSDOSDirectoryListItem>(items[3]);
    }

    [Fact]
    public void Listing_time_without_a_year_is_within_the_last_year_and_a_bad_line_throws()
    {
        DateTime soon = DateTime.Now.AddDays(3), past = DateTime.Now.AddDays(-3);
        foreach (var day in new[] { soon, past })
        {
            string line = "-rw-r--r-- 1 ftp ftp 5 " + day.ToString("MMM d", System.Globalization.CultureInfo.InvariantCulture) + " 10:00 f";
            // A line with a time but no year is placed within the past year. A date 3 days ahead
            // must therefore come from the previous year, and a date 3 days back from the current
            // year.
            Assert.Equal(new DateTime(day.Year - (day == soon ? 1 : 0), day.Month, day.Day, 10, 0, 0), DirectoryListParser.ParseDirectoryListItem(line).DateTime);
        }
        // The single-item parser throws rather than skipping a line it cannot read, unlike the
        // list parser above.
        Assert.Throws<FtpException>(() => DirectoryListParser.ParseDirectoryListItem("total 0"));
    }

    [Fact]
    public void Download_with_remote_file_time_sets_the_listed_time()
    {
        string back = Path.GetTempFileName();
        using (var client = Server.Connect())
        {
            string name = Server.NewName();
            client.RemoteFile.Upload(new MemoryStream(new byte[] { 1 }), name);
            client.RemoteFile.UseRemoteFileTime = true;
            client.RemoteFile.Download(name, back);
            DateTime remote = client.RemoteFile.GetModificationTime(name);
            // The expected time drops everything below the minute, so 10:05:37 becomes 10:05:00.
            Assert.Equal(remote.AddTicks(-(remote.Ticks % TimeSpan.TicksPerMinute)), File.GetLastWriteTime(back));
        }
    }

    [Fact]
    public void Reply_codes_are_read_and_classified_and_a_reply_without_a_code_throws()
    {
        var reply = new FtpCommandReply("150 Opening data connection");
        Assert.Equal(150, reply.ReplyCode);
        // Text is everything after the three-digit code, including the space that follows it.
        Assert.Equal(" Opening data connection", reply.Text);
        foreach (int code in new[] { 150, 226, 350, 421, 550 })
        {
            var r = new FtpCommandReply(code + " text");
            // Each code must fall into exactly one class, chosen by its first digit. For 350, 350
            // / 100 is 3, so only the positive intermediate check is true.
            Assert.Equal(new[] { code / 100 == 1, code / 100 == 2, code / 100 == 3, code / 100 == 4, code / 100 == 5 },
                new[] { r.IsPositivePreliminaryReply(), r.IsPositiveCompletionReply(), r.IsPositiveIntermediateReply(), r.IsTransientNegativeReply(), r.IsPermanentNegativeReply() });
        }
        Assert.Throws<FtpException>(() => new FtpCommandReply("no code"));
        // The digits exceed the range of an int and must be refused with FtpException, just like a
        // line with no code.
        Assert.Throws<FtpException>(() => new FtpCommandReply("99999999999 too long"));
    }

    [Fact]
    public void Multi_line_replies_are_read_whole_and_keep_commands_in_step()
    {
        using (var client = Server.Connect())
        {
            string status = client.GetRemoteStatus();
            Assert.Contains(Environment.NewLine, status);
            // Only the last line of a multi-line reply begins with the code and a space. Splitting
            // on LF and reading the last part shows that the whole reply was read.
            Assert.StartsWith("211", status.Split('\n').Last().TrimStart());
            Assert.Contains("UNIX", client.GetRemoteSystemInfo());
            Assert.StartsWith("200", client.SendQuoteCommand(new NoopCommand().ToString()));
            string help = client.SendQuoteCommand("HELP\r\n");
            Assert.StartsWith("214-", help);
            Assert.StartsWith("214 ", help.Split('\n').Last());
            // If lines of the HELP reply were left unread, they would be taken as the reply to the
            // next command. The correct "/" shows that replies are still in step with commands.
            Assert.Equal("/", client.RemoteDirectory.GetCurrent());
        }
    }

    [Fact]
    public void Error_replies_throw_FtpException_with_the_reply_and_the_session_goes_on()
    {
        using (var client = Server.Connect())
        {
            string missing = Server.NewName();
            Action[] failing =
            {
                () => Server.Download(client, missing),
                () => client.RemoteDirectory.Change(missing),
                () => client.RemoteDirectory.Remove(missing),
                () => client.RemoteFile.Delete(missing),
                () => client.RemoteFile.Rename(missing, Server.NewName()),
                () => client.RemoteFile.GetModificationTime(missing),
            };
            foreach (var action in failing)
                Assert.Equal(550, Assert.Throws<FtpException>(action).FtpCommandReply.ReplyCode);
            Assert.True(Assert.Throws<FtpException>(() => client.SendSiteCommand("NOSUCH")).FtpCommandReply.IsPermanentNegativeReply());
            // After all these failures the same session must still answer commands normally.
            Assert.False(client.RemoteFile.Exists(missing));
            Assert.Equal("/", client.RemoteDirectory.GetCurrent());
        }
    }

    [Fact]
    public void Host_port_fields_parse_and_bad_ones_throw()
    {
        var port = new PortCommand("PORT 127,0,0,1,4,1");
        // The last two fields give the port as high * 256 + low, so 4 * 256 + 1 = 1025.
        Assert.Equal(new IPEndPoint(IPAddress.Loopback, 1025), port.HostPort);
        Assert.Equal("PORT 127,0,0,1,4,1\r\n", port.ToString());
        // Five fields are too few, and 300 cannot be an address octet, so both inputs must throw.
        Assert.Throws<FtpException>(() => new PortCommand("PORT 127,0,0,1,4"));
        Assert.Throws<FtpException>(() => new PortCommand("PORT 300,0,0,1,0,21"));
    }

    [Fact]
    public void Proxy_refusals_fail_the_connect_with_FtpException()
    {
        var refusals = new[]
        {
            new ProxySettings { ProxyType = ProxyType.Socks5, ProxyPort = Server.SocksAuthPort, UserName = Server.ProxyUser, Password = "wrong" },
            new ProxySettings { ProxyType = ProxyType.Socks5, ProxyPort = Server.SocksAuthPort },
            new ProxySettings { ProxyType = ProxyType.Socks4, ProxyPort = Server.SocksPort },
            new ProxySettings { ProxyType = ProxyType.Http, ProxyPort = Server.HttpProxyPort },
        };
        foreach (var proxy in refusals)
            using (var client = new FtpClient { ProxySettings = proxy })
            {
                proxy.ProxyAddress = Server.Host;
                // Only the first case has a server behind it; the others ask for a port where nothing listens.
                int port = proxy.Password == "wrong" ? Server.Port : 1;
                Assert.Throws<FtpException>(() => client.Connect(Server.Host, port, Server.User, Server.Password));
                Assert.False(client.Connected);
            }
    }

    [Fact]
    public void The_notice_shows_once_per_process_also_on_pool_threads()
    {
        var clients = Enumerable.Range(0, 4).Select(_ => Task.Run(() => new FtpClient().Dispose())).ToArray();
        Assert.True(Task.WaitAll(clients, 10000));
        // The fixture's watcher clicks once and returns, so a second notice would have nobody to
        // dismiss it. The four pool-thread clients could then not finish within the 10-second
        // limit.
        Assert.Equal(1, NoticeFixture.Dismissed);
    }
}
