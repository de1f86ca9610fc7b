' Runs the ping demo: loopback must give exactly four replies, and an unresolvable .invalid name
' four Host not found results and no reply.
Imports System.Text.RegularExpressions
Imports Xunit

Public Class IcmpDemoTests

    <Fact>
    Public Sub PingsFourTimes()
        Dim output = Run("016_IcmpDemo", "IcmpDemo", "127.0.0.1")
        Assert.Equal(4, Regex.Matches(output, "Reply from 127\.0\.0\.1; time=\d+ TTL=\d+").Count)
    End Sub

    <Fact>
    Public Sub UnknownHostFailsEveryPing()
        Dim output = Run("016_IcmpDemo", "IcmpDemo", "no-such-host.invalid")
        Assert.Equal(4, Regex.Matches(output, "Ping, result: 1002 \(Host not found\)").Count)
        Assert.DoesNotContain("Reply from", output)
    End Sub

End Class
