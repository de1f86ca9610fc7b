' Drives each web page of the VB sample site through a Site fixture on port 8003, filling fields
' and clicking a button, then checks the controls of the returned page and, where a peer records
' the result, the files the peers write. xUnit creates one ActiveSocketVbSite for all tests of the
' class and passes it to the constructor.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

Public Class ActiveSocketVbSite
    Inherits Site

    Public Sub New()
        MyBase.New("003_activesocketvb/src", 8003)
    End Sub
End Class

''' <summary>The pages of 003_activesocketvb against the peers of tests/peers.sh, each as its user works it.</summary>
Public Class ActiveSocketVbSiteTests
    Implements IClassFixture(Of ActiveSocketVbSite)

    Private ReadOnly site As ActiveSocketVbSite

    Public Sub New(site As ActiveSocketVbSite)
        Me.site = site
    End Sub

    ''' <summary>
    ''' A unique temp path per call keeps tests from reading each other's downloads.
    ''' </summary>
    Private Shared Function NewFile() As String
        Return Path.Combine(Path.GetTempPath(), "web-" & Guid.NewGuid().ToString("N"))
    End Function

    <Fact>
    Public Sub StartPageListsThePages()
        Dim start = site.Open("Default.aspx")
        For Each page In {"RSh", "ssh", "telnet", "dns", "ftp", "http", "ApplicationNote34", "ApplicationNote32", "IPtoCountry", "msn", "Ntp", "scp", "sftp", "snmp", "snmptrap", "tftp", "wakeonlan"}
            ' Each page must be linked from the start page and show the library build footer.
            Assert.Contains("href=""" & page & ".aspx""", start.Html)
            Assert.Contains("Build: 1.0.0.0; Module: ASOCKETLib.dll", site.Open(page & ".aspx").Html)
        Next
    End Sub

    <Fact>
    Public Sub RemoteShellRunsTheCommand()
        ' Click takes the button name and the field values to post; the answer is read by control
        ' name, with stdout and stderr in separate controls.
        Dim answer = site.Open("RSh.aspx").Click("ctlLookup", ("ctlHost", "127.0.0.1"), ("ctlUser", "sshtest"), ("ctlCommand", "echo out; echo err >&2"))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Equal("out", answer("ctlStdOut").Trim())
        Assert.Equal("err", answer("ctlStdErr").Trim())
    End Sub

    <Fact>
    Public Sub SshRunsTheCommand()
        Dim answer = site.Open("ssh.aspx").Click("ctlRun", ("ctlHost", "127.0.0.1"), ("ctlUser", "sshtest"), ("ctlPassword", "Secret-123"),
                                                 ("ctlCommand", "echo out; echo err >&2"))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Equal("out", answer("ctlStdOut").Trim())
        Assert.Equal("err", answer("ctlStdErr").Trim())
    End Sub

    <Fact>
    Public Sub TelnetShowsWhatTheServerSays()
        Dim answer = site.Open("telnet.aspx").Click("ctlConnect", ("ctlHost", "127.0.0.1"), ("ctlCommand", "sshtest"))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' The server's prompts must reach the received text.
        Assert.Contains("login:", answer("ctlReceived"))
        Assert.Contains("Password:", answer("ctlReceived"))
    End Sub

    <Fact>
    Public Sub DnsListsTheRecords()
        ' The records span several types, from the name server and mail exchange to both addresses
        ' and the SOA serial.
        Dim answer = site.Open("dns.aspx").Click("ctlLookup", ("ctlDnsServer", "127.0.0.1"), ("ctlHost", "dnstest.example"))
        Assert.Equal("0: Success", answer("ctlResult"))
        For Each expected In {"ns1.dnstest.example", "mail.dnstest.example", "127.0.0.10", "2001:db8::10", "2026121501"}
            Assert.Contains(expected, answer("ctlQueryResults"))
        Next
    End Sub

    <Fact>
    Public Sub FtpChangesDirectory()
        ' The check box is posted as on, the value a browser sends for a checked box.
        Dim answer = site.Open("ftp.aspx").Click("ctlSubmit", ("ctlFtpServer", "127.0.0.1"), ("ctlDirectory", "/Samples/ASocket"), ("ctlPASV", "on"))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' The response must start with the login reply 230 and carry the directory change reply
        ' 250 on the next line.
        Assert.Matches("^230 .*\r?\n250 ", answer("ctlResponse"))
    End Sub

    <Fact>
    Public Sub HttpGetShowsThePage()
        Dim answer = site.Open("http.aspx").Click("ctlSubmit", ("ctlWebSite", "127.0.0.1/activsocket/demopage/"))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Contains("Demo page of the test web server", answer("ctlResponse"))
    End Sub

    <Fact>
    Public Sub HttpPostSendsTheVariables()
        Dim answer = site.Open("ApplicationNote34.aspx").Click("ctlSubmit", ("ctlWebSite", "127.0.0.1/cgi-bin/echo.sh"),
                                                              ("ctlVar1", "one"), ("ctlVar2", "two"), ("ctlVar3", "three"))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' The echo script returns the posted body, so the three fields must arrive URL-encoded and
        ' in order.
        Assert.Equal("var1=one&var2=two&var3=three", answer("ctlResponse"))
    End Sub

    <Fact>
    Public Sub IcmpPings()
        Dim answer = site.Open("ApplicationNote32.aspx").Click("ctlPing", ("ctlHost", "127.0.0.1"))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Matches("Reply from 127\.0\.0\.1", answer("ctlReply"))
    End Sub

    <Fact>
    Public Sub IpToCountryFindsTheCountry()
        Dim answer = site.Open("IPtoCountry.aspx").Click("ctlQuery", ("ctlHost", "8.8.8.8"))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Equal("US", answer("ctlCountryCode"))
        Assert.Equal("USA", answer("ctlCountryCodeEx"))
        Assert.Equal("United States", answer("ctlCountryName"))
    End Sub

    <Fact>
    Public Sub MsnSendsTheMessage()
        Dim text = "From the VB web page " & Guid.NewGuid().ToString("N")
        Dim answer = site.Open("msn.aspx").Click("ctlSend", ("ctlAccount", "sender@msn.example"), ("ctlPassword", "Msn-Pass"),
                                                 ("ctlRecipient", "friend@msn.example"), ("ctlMessage", text))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' The messenger peer records delivered messages in this file; the GUID ties the match to
        ' this run.
        Assert.Contains("sender@msn.example -> friend@msn.example: " & text, File.ReadAllText("/tmp/msn-tests/received.txt"))
    End Sub

    <Fact>
    Public Sub NtpShowsTheTime()
        Dim answer = site.Open("Ntp.aspx").Click("ctlQuery", ("ctlTimeServer", "127.0.0.1"))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' Only the current year is checked in the time shown.
        Assert.Contains(Date.Now.Year.ToString(), answer("ctlTimeInfo"))
    End Sub

    <Fact>
    Public Sub ScpAndSftpCopyTheFile()
        ' Both pages copy the same remote file, and each copy is compared with the local original.
        For Each page In {"scp.aspx", "sftp.aspx"}
            Dim local = NewFile()
            Dim answer = site.Open(page).Click("ctlCopy", ("ctlHost", "127.0.0.1"), ("ctlUser", "sshtest"), ("ctlPassword", "Secret-123"),
                                               ("ctlRemoteFile", "/etc/hostname"), ("ctlLocalFile", local))
            Assert.Equal("0: Success", answer("ctlResult"))
            Assert.Equal(File.ReadAllText("/etc/hostname"), File.ReadAllText(local))
        Next
    End Sub

    <Fact>
    Public Sub SnmpGetsAndGetsNext()
        Dim answer = site.Open("snmp.aspx").Click("ctlGet", ("ctlAgent", "127.0.0.1"))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Equal(Dns.GetHostName(), answer("ctlDataValue"))
        ' GetNext clicked on the returned page must move from sysName.0 (1.3.6.1.2.1.1.5.0) to the
        ' next object, 1.3.6.1.2.1.1.6.0.
        answer = answer.Click("ctlGetNext")
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Equal("1.3.6.1.2.1.1.6.0", answer("ctlOID"))
        answer = site.Open("snmp.aspx").Click("ctlGet", ("ctlAgent", "no-such-host.invalid"))
        ' An unresolvable agent must report code 1002 at the start of the result.
        Assert.StartsWith("1002", answer("ctlResult"))
    End Sub

    <Fact>
    Public Sub SnmpTrapIsSent()
        ' The log's length before the click marks where this trap's lines start.
        Dim before = New FileInfo("/tmp/snmp-tests/traps.log").Length
        Dim answer = site.Open("snmptrap.aspx").Click("ctlGet", ("ctlAgent", "127.0.0.1"), ("ctlDataValue", "Trap from the VB web page"))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' The pause gives the trap daemon time to log the trap.
        Threading.Thread.Sleep(500)
        Using log As New FileStream("/tmp/snmp-tests/traps.log", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            log.Seek(before, SeekOrigin.Begin)
            Assert.Contains(".1.3.6.1.2.1.1.1.0 = STRING: ""Trap from the VB web page""", New StreamReader(log).ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub TftpDownloadsTheFile()
        Dim local = NewFile()
        Dim form = site.Open("tftp.aspx")
        ' The form must offer the standard TFTP port 69 before anything is posted.
        Assert.Equal("69", form("ctlPort"))
        Dim answer = form.Click("ctlCopy", ("ctlHost", "127.0.0.1"), ("ctlRemoteFile", "test.txt"), ("ctlLocalFile", local))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' The download must match the file the TFTP peer serves from tests/tftp under the
        ' repository root.
        Assert.Equal(File.ReadAllText(Path.Combine(site.Root, "tests", "tftp", "test.txt")), File.ReadAllText(local))
    End Sub

    <Fact>
    Public Sub WakeOnLanSendsThePacket()
        ' web.config sends the packet to 127.0.0.3, an address of this machine that no other test listens on
        Using listener As New UdpClient(New IPEndPoint(IPAddress.Parse("127.0.0.3"), 9))
            Dim answer = site.Open("wakeonlan.aspx").Click("ctlWakeup", ("ctlMacAddress", "00-10-4B-BA-7A-51"))
            Assert.Equal("0: Success", answer("ctlResult"))
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim packet = listener.Receive(from)
            Assert.Equal(102, packet.Length)
            ' Skipping 96 bytes, six FF bytes plus fifteen MAC copies, leaves the sixteenth copy
            ' of the MAC.
            Assert.Equal(New Byte() {0, &H10, &H4B, &HBA, &H7A, &H51}, packet.Skip(96).ToArray())
        End Using
    End Sub

End Class
