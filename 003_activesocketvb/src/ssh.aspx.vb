' Runs a single remote command over SSH through the ASOCKETLib Ssh component and shows its
' standard output, standard error and result code on the page. Page_Load fills the form with
' default values only on the first request. The Run click handler resets the page's Ssh object,
' copies every form field into it, runs the command, then copies the output back into the form.
Imports System
Imports System.Web
Imports System.Web.Mail
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports ASOCKETLib

Public Class SshPage
    Inherits Page

    ' Active Socket component
    Dim objSsh As New Ssh

    Protected Sub Page_Load(ByVal sender As Object, _
       ByVal e As EventArgs) Handles Me.Load

        ' Display Ssh component version info
        If Not IsPostBack Then
            ' The component's build and module text is shown once; on postbacks the text boxes
            ' keep whatever the user typed.
            ctlInfo.Text = "Build: " + objSsh.Build + "; Module: " + objSsh.Module
            ctlHost.Text = "192.168.31.98"
            ctlPort.Text = "22"
            ctlUser.Text = "root"
            ctlPassword.Text = ""
            ctlPrivateKeyFile.Text = ""
            ctlCommand.Text = "/bin/ls -als $HOME"
            ctlTimeout.Text = "5000"
            ctlResult.Text = ""
            ctlStdOut.Text = ""
            ctlStdErr.Text = ""
        End If
    End Sub


    ' Click "Run" button
    Protected Sub ctlRun_Click(ByVal sender As Object, _
       ByVal e As EventArgs) Handles ctlRun.Click

        ' Init response
        ctlResult.Text = ""
        ctlStdOut.Text = ""
        ctlStdErr.Text = ""

        ' Reset
        objSsh.Clear()

        ' Assign SSH properties
        objSsh.Host = ctlHost.Text
        ' Integer.Parse throws on empty or non-numeric text, so a bad port or timeout ends the
        ' handler before Run is reached.
        objSsh.Port = Integer.Parse(ctlPort.Text)
        objSsh.UserName = ctlUser.Text
        objSsh.Password = ctlPassword.Text
        objSsh.PrivateKeyFile = ctlPrivateKeyFile.Text
        objSsh.Command = ctlCommand.Text
        objSsh.ScriptTimeOut = Integer.Parse(ctlTimeout.Text)

        ' Execute
        objSsh.Run()

        ' Display response
        ctlStdOut.Text = objSsh.StdOut
        ctlStdErr.Text = objSsh.StdErr
        ' LastError is read after Run, so it holds that run's code, shown beside the component's
        ' description of it.
        ctlResult.Text = objSsh.LastError & ": " & objSsh.GetErrorDescription(objSsh.LastError)

    End Sub

End Class
