' Web page that connects to an FTP server through the ASOCKETLib FtpServer component, optionally
' changes to a directory, and shows the server's replies and a final error code. Page_Load fills
' the form with starting values on the first request. ctlSubmit_Click reads the form and runs
' connect, change directory and disconnect in that order, reporting the last error it saw.
Imports ASOCKETLib

Public Class ftp
    Inherits System.Web.UI.Page

    ' Declare global variables
    Dim objFtpServer As New FtpServer


    ' ======================================================================================================
    ' Page_Load
    ' ======================================================================================================
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Defaults are written only on the first request, so a postback keeps the values the user
        ' typed instead of overwriting them before the click handler reads them.
        If Not IsPostBack Then
            ' Display information
            ctlInfo.Text = "Build: " & objFtpServer.Build & "; Module: " & objFtpServer.Module

            ctlFtpServer.Text = "ftp.samples-host.example"
            ctlPort.Text = "21"
            ctlFtpAccount.Text = "anonymous"
            ctlFtpPassword.Text = "me@mydomain.dom"
            ctlPASV.Checked = True
            ctlDirectory.Text = "/Samples/ASocket/Visual Basic/Windows Applications/Demo"
            ctlResult.Text = ""
            ctlResponse.Text = ""
        End If
    End Sub


    ' ======================================================================================================
    ' Event: Click
    ' ======================================================================================================
    Protected Sub ctlSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlSubmit.Click
        Dim nError As Integer


        ' Output boxes are emptied first so that a failed attempt shows no text left over from an
        ' earlier one.
        ctlResult.Text = ""
        ctlResponse.Text = ""

        ' Reset everything
        objFtpServer.Clear()

        ' Set parameters
        objFtpServer.PassiveMode = ctlPASV.Checked
        ' Int32.Parse throws if the port box does not hold an integer (for example, when it is
        ' empty), so the handler stops before any connection is attempted.
        objFtpServer.HostPort = Int32.Parse(ctlPort.Text)

        ' Connect
        objFtpServer.Connect(ctlFtpServer.Text, ctlFtpAccount.Text, ctlFtpPassword.Text)
        ' Each call's outcome is read from LastError afterwards; 0 counts as success and is
        ' required before the next step runs.
        nError = objFtpServer.LastError
        If nError = 0 Then
            ctlResponse.Text = objFtpServer.LastResponse

            ' Change directory
            If ctlDirectory.Text <> "" Then
                objFtpServer.ChangeDir(ctlDirectory.Text)
                ' If ChangeDir fails, its error replaces the connect result in nError, so the
                ' result line reports the directory failure and its response is not appended;
                ' Disconnect still runs.
                nError = objFtpServer.LastError
                If nError = 0 Then
                    ctlResponse.Text &= vbCrLf & objFtpServer.LastResponse
                End If
            End If

            ' Disconnect
            objFtpServer.Disconnect()
        End If

        ' Display result
        ctlResult.Text = nError & ": " & objFtpServer.GetErrorDescription(nError)
    End Sub
End Class
