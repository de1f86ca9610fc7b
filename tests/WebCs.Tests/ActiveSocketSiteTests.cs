/*
 * Runs each page of the 002_activesocketcsharp site against local peers. Each test opens a page,
 * fills fields, clicks a button and reads result controls by name. ActiveSocketSite fixes the site
 * folder and port. Through IClassFixture, xUnit creates one instance and passes it to the
 * constructor of every test in the class.
 */
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using Xunit;

public class ActiveSocketSite : Site
{
    /// <summary>
    /// Port 8002 here and 8001 for EmailSite keep the two fixtures apart.
    /// </summary>
    public ActiveSocketSite() : base("002_activesocketcsharp/src", 8002) { }
}

/// <summary>The pages of 002_activesocketcsharp against the peers of tests/peers.sh, each as its user works it.</summary>
public class ActiveSocketSiteTests : IClassFixture<ActiveSocketSite>
{
    readonly ActiveSocketSite site;

    public ActiveSocketSiteTests(ActiveSocketSite site) { this.site = site; }

    /// <summary>
    /// A unique path in the temp folder; the file is not created, so any file found there was
    /// written by the page.
    /// </summary>
    static string NewFile() => Path.Combine(Path.GetTempPath(), "web-" + Guid.NewGuid().ToString("N"));

    [Fact]
    public void StartPageListsThePages()
    {
        var start = site.Open("Default.aspx");
        // Each page must be linked from the start page, and each page must show the build and
        // module line.
        foreach (var page in new[] { "Page", "ssh", "telnet", "dns", "FTP", "http", "HttpPost", "Icmp", "IpToCountry", "MSN", "ntp", "Scp", "SFtp", "snmp", "SnmpTrap", "TFTP", "wakeonlan" })
        {
            Assert.Contains("href=\"" + page + ".aspx\"", start.Html);
            Assert.Contains("Build: 1.0.0.0; Module: ASOCKETLib.dll", site.Open(page + ".aspx").Html);
        }
    }

    [Fact]
    public void RemoteShellRunsTheCommand()
    {
        var answer = site.Open("Page.aspx").Click("ctlLookup", ("ctlHost", "127.0.0.1"), ("ctlUser", "sshtest"), ("ctlCommand", "echo out; echo err >&2"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Equal("out", answer["ctlStdOut"].Trim());
        Assert.Equal("err", answer["ctlStdErr"].Trim());
    }

    [Fact]
    public void SshRunsTheCommand()
    {
        var answer = site.Open("ssh.aspx").Click("ctlRun", ("ctlHost", "127.0.0.1"), ("ctlUser", "sshtest"), ("ctlPassword", "Secret-123"),
            ("ctlCommand", "echo out; echo err >&2"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Equal("out", answer["ctlStdOut"].Trim());
        Assert.Equal("err", answer["ctlStdErr"].Trim());
    }

    [Fact]
    public void TelnetShowsWhatTheServerSays()
    {
        // The text sent is the user name, so the received text must hold the login prompt and the
        // Password prompt that follows it.
        var answer = site.Open("telnet.aspx").Click("ctlConnect", ("ctlHost", "127.0.0.1"), ("ctlCommand", "sshtest"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Contains("login:", answer["ctlReceived"]);
        Assert.Contains("Password:", answer["ctlReceived"]);
    }

    [Fact]
    public void DnsListsTheRecords()
    {
        var answer = site.Open("dns.aspx").Click("ctlLookup", ("ctlDnsServer", "127.0.0.1"), ("ctlHost", "dnstest.example"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        foreach (var text in new[] { "ns1.dnstest.example", "mail.dnstest.example", "127.0.0.10", "2001:db8::10", "2026121501" })
            Assert.Contains(text, answer["ctlQueryResults"]);
    }

    [Fact]
    public void FtpChangesDirectory()
    {
        // The first call changes to an existing directory with PASV checked.
        var answer = site.Open("FTP.aspx").Click("ctlSubmit", ("ctlFtpServer", "127.0.0.1"), ("ctlDirectory", "/Samples/ASocket"), ("ctlPASV", "on"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        // Both a 230 and a 250 reply must be present.
        Assert.Matches("^230 .*\r?\n250 ", answer["ctlResponse"]);
        // Passing null for ctlPASV leaves the checkbox unchecked for this run.
        answer = site.Open("FTP.aspx").Click("ctlSubmit", ("ctlFtpServer", "127.0.0.1"), ("ctlDirectory", "/Samples/Missing"), ("ctlPASV", null));
        Assert.StartsWith("1011", answer["ctlResult"]);
        // Only the 230 line may be present, because [^\n]* up to $ allows no second line.
        Assert.Matches("^230 [^\n]*$", answer["ctlResponse"]);
    }

    [Fact]
    public void HttpGetShowsThePage()
    {
        var answer = site.Open("http.aspx").Click("ctlSubmit", ("ctlWebSite", "127.0.0.1/activsocket/demopage/"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Contains("Demo page of the test web server", answer["ctlResponse"]);
    }

    [Fact]
    public void HttpPostSendsTheVariables()
    {
        var answer = site.Open("HttpPost.aspx").Click("ctlSubmit", ("ctlWebSite", "127.0.0.1/cgi-bin/echo.sh"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        // The CGI script echoes the posted body, so an exact match checks the names, values and
        // order of the three variables.
        Assert.Equal("var1=ActiveSocket&var2=HTTP Post&var3=Sample", answer["ctlResponse"]);
    }

    [Fact]
    public void IcmpPings()
    {
        var answer = site.Open("Icmp.aspx").Click("ctlPing", ("ctlHost", "127.0.0.1"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Matches(@"^Reply from 127\.0\.0\.1: time=\d+ms TTL=\d+$", answer["ctlReply"]);
    }

    [Fact]
    public void IpToCountryFindsTheCountry()
    {
        var answer = site.Open("IpToCountry.aspx").Click("ctlQuery", ("ctlHost", "8.8.8.8"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Equal("US", answer["ctlCountryCode"]);
        Assert.Equal("USA", answer["ctlCountryCodeEx"]);
        Assert.Equal("United States", answer["ctlCountryName"]);
    }

    [Fact]
    public void MsnSendsTheMessage()
    {
        // A GUID in the text keeps the Contains check on the shared received file specific to this
        // run.
        var text = "From the web page " + Guid.NewGuid().ToString("N");
        var answer = site.Open("MSN.aspx").Click("ctlSend", ("ctlAccount", "sender@msn.example"), ("ctlPassword", "Msn-Pass"),
            ("ctlRecipient", "friend@msn.example"), ("ctlMessage", text));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Contains("sender@msn.example -> friend@msn.example: " + text, File.ReadAllText("/tmp/msn-tests/received.txt"));
    }

    [Fact]
    public void NtpShowsTheTime()
    {
        var answer = site.Open("ntp.aspx").Click("ctlQuery", ("ctlTimeServer", "127.0.0.1"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        // Only the current year is checked against the time shown.
        Assert.Contains(DateTime.Now.ToString("yyyy"), answer["ctlTimeInfo"]);
    }

    [Fact]
    public void ScpAndSftpCopyTheFile()
    {
        // Scp and SFtp pages have the same fields and button, so one loop covers both.
        foreach (var (page, button) in new[] { ("Scp.aspx", "ctlCopy"), ("SFtp.aspx", "ctlCopy") })
        {
            var local = NewFile();
            var answer = site.Open(page).Click(button, ("ctlHost", "127.0.0.1"), ("ctlUser", "sshtest"), ("ctlPassword", "Secret-123"),
                ("ctlRemoteFile", "/etc/hostname"), ("ctlLocalFile", local));
            Assert.Equal("0: Success", answer["ctlResult"]);
            // sshd runs on this machine, so the remote /etc/hostname is the same file the test
            // reads locally.
            Assert.Equal(File.ReadAllText("/etc/hostname"), File.ReadAllText(local));
        }
    }

    [Fact]
    public void SnmpGetsAndGetsNext()
    {
        var answer = site.Open("snmp.aspx").Click("ctlGet", ("ctlAgent", "127.0.0.1"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        // A Get with the page's default OID must return this machine's host name as an octet
        // string.
        Assert.Equal(Dns.GetHostName(), answer["ctlDataValue"]);
        Assert.Equal("asSNMP_TYPE_OCTETSTRING", answer["ctlDataType"]);
        // Clicks on the returned page, so its filled-in fields carry over into GetNext.
        answer = answer.Click("ctlGetNext");
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Equal("1.3.6.1.2.1.1.6.0", answer["ctlOID"]);
        // A host in the .invalid domain cannot resolve, so the Get must fail with 1002.
        answer = site.Open("snmp.aspx").Click("ctlGet", ("ctlAgent", "no-such-host.invalid"));
        Assert.StartsWith("1002", answer["ctlResult"]);
    }

    [Fact]
    public void SnmpTrapIsSent()
    {
        // Takes the log length first, so only text appended by this trap is searched.
        var before = new FileInfo("/tmp/snmp-tests/traps.log").Length;
        var answer = site.Open("SnmpTrap.aspx").Click("ctlGet", ("ctlAgent", "127.0.0.1"), ("ctlDataValue", "Trap from the web page"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        // Gives the trap receiver time to write to the log.
        System.Threading.Thread.Sleep(500);
        // FileShare.ReadWrite lets this reader open the log while the trap receiver still holds it
        // open for writing.
        using (var log = new FileStream("/tmp/snmp-tests/traps.log", FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
        {
            log.Seek(before, SeekOrigin.Begin);
            Assert.Contains(".1.3.6.1.2.1.1.1.0 = STRING: \"Trap from the web page\"", new StreamReader(log).ReadToEnd());
        }
    }

    [Fact]
    public void TftpDownloadsTheFile()
    {
        var local = NewFile();
        var answer = site.Open("TFTP.aspx").Click("ctlCopy", ("ctlHost", "127.0.0.1"), ("ctlRemoteFile", "test.txt"), ("ctlLocalFile", local));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Equal(File.ReadAllText(Path.Combine(site.Root, "tests", "tftp", "test.txt")), File.ReadAllText(local));
    }

    [Fact]
    public void WakeOnLanSendsThePacket()
    {
        // web.config sends the packet to 127.0.0.2, an address of this machine that no other test listens on
        using (var listener = new UdpClient(new IPEndPoint(IPAddress.Parse("127.0.0.2"), 9)))
        {
            var answer = site.Open("wakeonlan.aspx").Click("ctlWakeup", ("ctlMacAddress", "00-10-4B-BA-7A-51"));
            Assert.Equal("0: Success", answer["ctlResult"]);
            var from = new IPEndPoint(IPAddress.Any, 0);
            var packet = listener.Receive(ref from);
            // A Wake-on-LAN magic packet is 6 bytes of 0xFF followed by the MAC 16 times: 6 + 16 ×
            // 6 = 102 bytes. The last copy starts at offset 6 + 15 × 6 = 96.
            Assert.Equal(102, packet.Length);
            Assert.Equal(new byte[] { 0, 0x10, 0x4B, 0xBA, 0x7A, 0x51 }, new ArraySegment<byte>(packet, 96, 6));
        }
    }
}
