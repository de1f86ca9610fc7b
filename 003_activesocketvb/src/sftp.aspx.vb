' Downloads one remote file to a local path through the ASOCKETLib SFtp object created with each
' page instance. The first load shows the component's build and module and fills the form
' defaults. The Copy click applies the form fields and connects. It fetches the file only if the
' connection succeeded, reports the last error, then disconnects.
Imports ASOCKETLib

Public Class SftpCopyPage
    Inherits System.Web.UI.Page

    Dim objSftp As SFtp

    Public Sub New()
        objSftp = New SFtp
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " + objSftp.Build + "; Module: " + objSftp.[Module]
            ctlHost.Text = ""
            ctlPort.Text = "22"
            ctlUser.Text = "root"
            ctlPassword.Text = ""
            ctlRemoteFile.Text = ""
            ctlLocalFile.Text = ""
            ctlResult.Text = ""
        End If
    End Sub

    Protected Sub ctlCopy_Click(sender As Object, e As EventArgs) Handles ctlCopy.Click
        objSftp.Clear()
        objSftp.Host = ctlHost.Text
        objSftp.Port = Integer.Parse(ctlPort.Text)
        objSftp.UserName = ctlUser.Text
        objSftp.Password = ctlPassword.Text
        objSftp.AcceptHostKey = -1
        objSftp.Connect()
        ' A nonzero code here means Connect failed, so GetFile is skipped and the connection error
        ' is the one reported.
        If (objSftp.LastError = 0) Then
            objSftp.GetFile(ctlRemoteFile.Text, ctlLocalFile.Text)
        End If
        ctlResult.Text = CStr(objSftp.LastError) + ": " + objSftp.GetErrorDescription(objSftp.LastError)
        ' The result text is set before this call, so it shows the code from Connect or GetFile
        ' rather than anything from Disconnect.
        objSftp.Disconnect()
    End Sub
End Class
