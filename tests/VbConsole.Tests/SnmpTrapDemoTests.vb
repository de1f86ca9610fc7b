' Sends a v2c trap through the demo and looks for its variables in the trap daemon's log.
Imports System.IO
Imports Xunit

Public Class SnmpTrapDemoTests

    ' tests/peers.sh runs snmptrapd on 127.0.0.1:162, logging each trap as one line here
    Private Const Log = "/tmp/snmp-tests/traps.log"

    <Fact>
    Public Sub SendsBothObjectsInAV2cTrap()
        ' Only bytes after this length belong to this run, so earlier traps cannot satisfy the
        ' checks.
        Dim before = New FileInfo(Log).Length
        Dim output = Run("012_SnmpTrapDemo", "SnmpTrapDemo", "", "", "")
        Assert.Contains("Send, result: 0 (Success)", output)
        Assert.Contains("Shutdown, result: 0 (Success)", output)
        ' The daemon logs on its own schedule; the pause gives it time to write the trap.
        Threading.Thread.Sleep(500)
        Dim received As String
        ' FileShare.ReadWrite lets the log be opened while the daemon keeps it open for writing.
        Using file As New FileStream(Log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), reader As New StreamReader(file)
            file.Seek(before, SeekOrigin.Begin)
            received = reader.ReadToEnd()
        End Using
        Assert.Contains(".1.3.6.1.6.3.1.1.4.1.0 = OID: .1.3.6.1.4.1.0.1", received)
        Assert.Contains(".1.3.6.1.2.1.1.5.0 = IpAddress: 10.0.0.1", received)
        Assert.Contains(".1.3.6.1.2.1.1.5.1 = STRING: ""One two three""", received)
    End Sub

End Class
