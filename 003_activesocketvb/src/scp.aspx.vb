' Copies one remote file to a local path through the ASOCKETLib Scp object created with each page
' instance. The first load shows the component's build and module and fills the form defaults. The
' Copy click clears earlier settings, applies the form fields, runs the copy and reports the last
' error code with its description.
Imports ASOCKETLib

Public Class ScpCopyPage
    Inherits System.Web.UI.Page

    Dim objScp As Scp

    Public Sub New()
        objScp = New Scp
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " + objScp.Build + "; Module: " + objScp.[Module]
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
        objScp.Clear()
        objScp.Host = ctlHost.Text
        ' Integer.Parse throws if the port box does not hold a whole number, so the copy never
        ' runs.
        objScp.Port = Integer.Parse(ctlPort.Text)
        objScp.UserName = ctlUser.Text
        objScp.Password = ctlPassword.Text
        objScp.AcceptHostKey = -1
        objScp.CopyToLocal(ctlRemoteFile.Text, ctlLocalFile.Text)
        ctlResult.Text = CStr(objScp.LastError) + ": " + objScp.GetErrorDescription(objScp.LastError)
    End Sub
End Class
