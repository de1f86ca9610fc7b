Imports Xunit

Public Class RadiusDemoTests

    ' tests/peers.sh runs freeradius on 127.0.0.1 with client secret testing123 and user radtest / Radius-Pass

    <Fact>
    Public Sub AcceptsTheRightPassword()
        Dim output = Run("004_RadiusDemo", "RadiusDemo", "127.0.0.1", "radtest", "Radius-Pass", "testing123")
        Assert.Contains("CheckAccess, result: 0 (Success)", output)
    End Sub

    <Fact>
    Public Sub RejectsAWrongPasswordAndTimesOutOnAWrongSecret()
        Dim output = Run("004_RadiusDemo", "RadiusDemo", "127.0.0.1", "radtest", "wrong", "testing123")
        Assert.Contains("CheckAccess, result: 1015 (Access rejected)", output)
        ' a server drops a request whose secret does not match
        output = Run("004_RadiusDemo", "RadiusDemo", "127.0.0.1", "radtest", "Radius-Pass", "not-the-secret")
        Assert.Contains("CheckAccess, result: 1005 (Operation timed out)", output)
    End Sub

End Class
