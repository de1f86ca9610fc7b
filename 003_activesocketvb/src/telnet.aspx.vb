' Opens a telnet-mode TCP connection, reads the initial prompt, sends one command and reads the
' reply, showing all received text and a status line. Each network step runs only while the
' previous LastError was 0, so the first failing code is the one reported. The three-second pauses
' run unconditionally, and the connection is closed at the end whatever the status.
Imports System
Imports System.Web
Imports System.Web.Mail
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports ASOCKETLib

Public Class telnet
    Inherits Page

    ' Active Socket component
    Private objTcp As New Tcp
    Private objConstants As New SocketConstants

    Protected Sub Page_Load(ByVal sender As Object, _
       ByVal e As EventArgs) Handles Me.Load

        If Not IsPostBack Then
            ' Initialize form with default values
            ctlInfo.Text = "Build: " + objTcp.Build + "; Module: " + objTcp.Module
            ctlHost.Text = "telnet.example"
            ctlPort.Text = "23"
            ctlCommand.Text = "library"
            ctlResult.Text = ""
            ctlReceived.Text = ""

        End If
    End Sub


    ' Click "Connect" button
    Protected Sub ctlConnect_Click(ByVal sender As Object, _
       ByVal e As EventArgs) Handles ctlConnect.Click
        ' Holds the most recent LastError; once non-zero it blocks every later send or receive.
        Dim status As Integer

        ' Init results
        ctlResult.Text = ""
        ctlReceived.Text = ""


        ' Assign properties
        objTcp.Clear()
        ' The protocol is set after Clear, which resets the object, and before Connect.
        objTcp.Protocol = objConstants.asSOCKET_PROTOCOL_TELNET

        objTcp.Connect(ctlHost.Text, Integer.Parse(ctlPort.Text))
        status = objTcp.LastError

        ' Read initial prompt
        If status = 0 Then
            ctlReceived.Text = objTcp.ReceiveString()
            status = objTcp.LastError
        End If

        ' This pause runs even when Connect failed, so a failed request still waits for both
        ' pauses.
        objTcp.Sleep(3000)

        ' Send command
        If status = 0 Then
            objTcp.SendString(ctlCommand.Text)
            status = objTcp.LastError
        End If

        objTcp.Sleep(3000)

        ' Read response string
        If status = 0 Then
            ' The reply is appended after a newline, keeping the prompt text above it in the same
            ' box.
            ctlReceived.Text = ctlReceived.Text & vbNewLine & objTcp.ReceiveString()
            status = objTcp.LastError
        End If

        ' Display response
        ctlResult.Text = status & ": " & objTcp.GetErrorDescription(status)

        ' Done, close connection
        objTcp.Disconnect()

    End Sub

End Class
