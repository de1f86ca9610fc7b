' Runs the NTP demo against the default server, checking date and clock offset, and against an
' address that does not answer.
Imports System.Text.RegularExpressions
Imports Xunit

Public Class NtpDemoTests

    <Fact>
    Public Sub DefaultServerGivesTimeAndOffset()
        Dim output = Run("018_NtpDemo", "NtpDemo", "")
        Assert.Contains("Time-server: ntp.timeserver.example", output)
        Assert.Contains("GetTime, result: 0 (Success)", output)
        Dim today = Date.Now
        ' Month and day are matched without zero padding, the form the program prints.
        Assert.Contains("Time on timeserver: " & today.Year & "/" & today.Month & "/" & today.Day & " ", output)
        Dim offset = Regex.Match(output, "Local Computer: (-?\d+) seconds")
        Assert.True(offset.Success)
        ' The reported offset between server and local clock must lie within two seconds either
        ' way.
        Assert.InRange(CInt(offset.Groups(1).Value), -2, 2)
    End Sub

    <Fact>
    Public Sub ServerThatDoesNotAnswerGivesNoTime()
        Dim output = Run("018_NtpDemo", "NtpDemo", "127.0.0.2")
        Assert.Matches("GetTime, result: [1-9]", output)
        Assert.DoesNotContain("Time on timeserver", output)
    End Sub

End Class
