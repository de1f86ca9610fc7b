' Runs a remote shell command from a web page through the ASOCKETLib RSh component. The first load
' fills in defaults. The button clears old output, sets host, user, command and timeout on the
' component, calls Run, then shows both output streams and the result code.
Imports System.Web.UI

Public Class RemoteShellPage
    Inherits System.Web.UI.Page
    Dim objRsh As New ASOCKETLib.RSh
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack = False Then
            Me.ctlInfo.Text = "Build: " & objRsh.Build & _
                "; Module: " & objRsh.Module
            Me.ctlHost.Text = "192.168.31.98"
            Me.ctlCommand.Text = "/bin/ls -als $HOME"
            Me.ctlTimeout.Text = "5000"
            Me.ctlUser.Text = "root"

            Me.ctlResult.Text = ""
            Me.ctlStdOut.Text = ""
            Me.ctlStdErr.Text = ""
        End If
    End Sub

    Protected Sub ctlLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlLookup.Click
        Me.ctlResult.Text = ""
        Me.ctlStdOut.Text = ""
        Me.ctlStdErr.Text = ""

        objRsh.Clear()
        objRsh.Host = Me.ctlHost.Text
        objRsh.UserName = Me.ctlUser.Text
        objRsh.Command = Me.ctlCommand.Text
        ' Integer.Parse throws on empty or non-numeric text, so Run is then never reached.
        objRsh.ScriptTimeOut = Integer.Parse(Me.ctlTimeout.Text)

        objRsh.Run()

        Me.ctlStdOut.Text = objRsh.StdOut
        Me.ctlStdErr.Text = objRsh.StdErr

        Me.ctlResult.Text = objRsh.LastError & ": " & objRsh.GetErrorDescription(objRsh.LastError)

    End Sub
End Class
