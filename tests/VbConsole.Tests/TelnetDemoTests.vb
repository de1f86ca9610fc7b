' Checks the telnet demo end to end, then drives TcpClass against local sockets for a refused
' connection and for telnet option handling.
Imports System.Net
Imports System.Net.Sockets
Imports ASOCKETLib
Imports Xunit

Public Class TelnetDemoTests

    <Fact>
    Public Sub SendsTheRequestAndPrintsTheAnswer()
        Dim output = Run("021_TelnetDemo", "TelnetDemo")
        Assert.Contains("Connect( www.sockettest.example, 80 ), result: 0 (Success)", output)
        Assert.Contains("Connection established", output)
        Assert.Contains("RECV: HTTP/1.0 200 OK", output)
        Assert.Contains("Demo page of the test web server", output)
        Assert.Contains("Disconnect, result: 0", output)
    End Sub

    <Fact>
    Public Sub RefusedConnectionSetsLastErrorAndState()
        Dim constants As New SocketConstants
        ' Binding port 0 gets a free port, which is released at once so the connect finds nothing
        ' listening.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Dim tcp As New TcpClass
        tcp.Connect("127.0.0.1", port)
        Assert.Equal(Errors.ConnectFailed, tcp.LastError)
        Assert.Equal(constants.asSOCKET_CONNSTATE_DISCONNECTED, tcp.ConnectionState)
        ' Without a connection, both sending and disconnecting report NotConnected.
        tcp.SendString("lost")
        Assert.Equal(Errors.NotConnected, tcp.LastError)
        tcp.Disconnect()
        Assert.Equal(Errors.NotConnected, tcp.LastError)
    End Sub

    <Fact>
    Public Sub TelnetRefusesOptionsAndEscapesTheDataByte255()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim tcp As New TcpClass
        tcp.Protocol = New SocketConstants().asSOCKET_PROTOCOL_TELNET
        tcp.Connect("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port)
        Using server = listener.AcceptTcpClient(), stream = server.GetStream()
            ' The offer mixes option requests and a subnegotiation with the data; ReceiveString
            ' must return only the data, with the doubled 255 collapsed to one.
            Dim offer As Byte() = {255, 253, 24, 255, 251, 1, 255, 250, 24, 1, 255, 240, 104, 105, 255, 255}
            stream.Write(offer, 0, offer.Length)
            ' The pause lets the bytes arrive before HasData is checked.
            Threading.Thread.Sleep(300)
            Assert.NotEqual(0, tcp.HasData())
            Assert.Equal("hi" & ChrW(255), tcp.ReceiveString())
            tcp.SendString("a" & ChrW(255))
            Dim answer(10) As Byte
            Dim count = 0
            stream.ReadTimeout = 5000
            ' Read can return fewer bytes than asked, so it loops until all ten answer bytes are
            ' in.
            While count < 10
                count += stream.Read(answer, count, 10 - count)
            End While
            ' The first six bytes refuse the offered options, then come the sent data with its 255
            ' doubled and a closing 13.
            Assert.Equal(New Byte() {255, 252, 24, 255, 254, 1, 97, 255, 255, 13}, answer.Take(10).ToArray())
        End Using
        tcp.Disconnect()
        Assert.Equal(0, tcp.LastError)
        listener.Stop()
    End Sub

End Class
