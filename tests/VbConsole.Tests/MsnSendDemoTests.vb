' Runs the messenger send demo and checks the peer's received file for the message, or for its
' absence when the password is wrong.
Imports System.IO
Imports Xunit

Public Class MsnSendDemoTests

    ' tests/peers.sh runs the messenger stand-in on 127.0.0.1:1863 with the accounts of tests/msn/accounts.txt
    Public Const Received = "/tmp/msn-tests/received.txt"

    <Fact>
    Public Sub SendsTheMessage()
        ' A fresh GUID makes each message unique, so lines left in the file by earlier runs
        ' neither satisfy nor break the checks.
        Dim text = "Hello from VB " & Guid.NewGuid().ToString("N")
        Dim output = Run("008_MsnSendDemo", "App", "sender@msn.example", "Msn-Pass", text, "friend@msn.example")
        Assert.Contains("Send, result: 0 (Success)", output)
        Assert.Contains("sender@msn.example -> friend@msn.example: " & text, File.ReadAllText(Received))
    End Sub

    <Fact>
    Public Sub RefusedLoginSendsNothing()
        Dim text = "Never sent " & Guid.NewGuid().ToString("N")
        Dim output = Run("008_MsnSendDemo", "App", "sender@msn.example", "wrong", text, "friend@msn.example")
        Assert.Contains("Send, result: 1010 (Authentication failed)", output)
        Assert.DoesNotContain(text, File.ReadAllText(Received))
    End Sub

End Class
