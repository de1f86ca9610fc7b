Imports System.Net
Imports System.Net.Sockets
Imports Xunit

Public Class WakeOnLanDemoTests

    ''' <summary>Runs the program with the MAC typed and returns its output and the packet it sent to 127.0.0.1:9.</summary>
    Private Function Wake(mac As String, ByRef packet As Byte()) As String
        ' The listener is bound before the program runs, so its datagram is queued; checking
        ' Available avoids blocking when none arrived.
        Using listener As New UdpClient(New IPEndPoint(IPAddress.Loopback, 9))
            Dim output = Run("014_WakeOnLanDemo", "WakeOnLanDemo", mac)
            packet = Nothing
            If listener.Available > 0 Then packet = listener.Receive(New IPEndPoint(IPAddress.Any, 0))
            Return output
        End Using
    End Function

    <Fact>
    Public Sub SendsTheMagicPacket()
        Dim packet As Byte() = Nothing
        Assert.Contains("WakeUp, result: 0 (Success)", Wake("00-10-4B-BA-7A-51", packet))
        ' A magic packet is six FF bytes followed by sixteen copies of the MAC: 6+16*6=102.
        Assert.Equal(102, packet.Length)
        Assert.All(packet.Take(6), Sub(b) Assert.Equal(&HFF, CInt(b)))
        For i = 0 To 15
            Assert.Equal(New Byte() {&H0, &H10, &H4B, &HBA, &H7A, &H51}, packet.Skip(6 + i * 6).Take(6).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub MalformedMacSendsNothing()
        Dim packet As Byte() = Nothing
        Assert.Contains("WakeUp, result: 1001 (Invalid parameter)", Wake("00-10-4B-BA-7A", packet))
        Assert.Null(packet)
    End Sub

End Class
