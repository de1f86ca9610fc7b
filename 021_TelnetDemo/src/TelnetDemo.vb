' Connects to a web server through the ActiveSocket Tcp object in Telnet protocol mode, sends a
' short HTTP GET request, and prints any reply. The object reports status through LastError, which
' is read after Connect and Disconnect.
Option Strict On
Option Explicit On 

Imports System
Imports System.Threading
Imports ASOCKETLib

Module TelnetDemo

    Sub Main()

        Dim objTelnet As Tcp
        Dim objSocketConstants As SocketConstants

        Dim szHost As String
        Dim szResult As String
        Dim lPort As Integer

        objTelnet = New ASOCKETLib.TcpClass
        objSocketConstants = New ASOCKETLib.SocketConstantsClass
          
        szHost = "www.sockettest.example"
        szResult = ""
        lPort = 80
        
        System.Console.WriteLine( "ActiveSocket " & objTelnet.Build & _
            ", Module " & objTelnet.Module)
        System.Console.WriteLine( "Expiration Date: " & objTelnet.ExpirationDate & _
            vbNewLine)

        objTelnet.Clear() 
        objTelnet.Protocol = objSocketConstants.asSOCKET_PROTOCOL_TELNET

        objTelnet.Connect( szHost, lPort)
        System.Console.WriteLine( "Connect( " & szHost & ", " & lPort.ToString() & " ), result: " & _
            objTelnet.LastError.ToString() & _
            " (" & objTelnet.GetErrorDescription(objTelnet.LastError ) & ")" )
            
        ' The request is sent only when Connect reported no error and the state is connected;
        ' otherwise control goes straight to Disconnect.
        If objTelnet.LastError = 0 And objTelnet.ConnectionState = objSocketConstants.asSOCKET_CONNSTATE_CONNECTED Then
            '
            ' Connection established
            '

            System.Console.WriteLine( "Connection established" )

            ' Waits one second after connecting before sending.
            objTelnet.Sleep( 1000 )

            objTelnet.SendString( "GET /activsocket/demopage/ HTTP/1.1" )
            objTelnet.SendString( "Host: www.sockettest.example" )
            objTelnet.SendString( "" )
    
            objTelnet.Sleep( 1000 )
    
            ' Reads only if data is pending, and only once, so reply data arriving after this
            ' point is not printed.
            If objTelnet.HasData() <> 0 Then
                szResult = objTelnet.ReceiveString()
                System.Console.WriteLine( "RECV: " & szResult )
            End If

            objTelnet.Sleep( 1000 )

        End If

        ' Runs whether or not the connection succeeded.
        objTelnet.Disconnect()
        System.Console.WriteLine( "Disconnect, result: " & _
            objTelnet.LastError.ToString() & _
            " (" & objTelnet.GetErrorDescription( objTelnet.LastError ) & ")" )

        System.Console.WriteLine( "Ready.")
        ' Waits five seconds before exiting so the console output stays readable.
        System.Threading.Thread.Sleep( 5000 )

    End Sub

End Module
