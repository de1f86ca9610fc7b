' Sends one message through an Msn component held in a page field. On first load the page shows
' the component's build and module and blanks the inputs. Each send click clears the component,
' then sets account, password and message, adds a single recipient, sends, and shows LastError
' with its description.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Environment


Partial Public Class msn
    Inherits System.Web.UI.Page

    Private objMsn As ASOCKETLib.Msn = New ASOCKETLib.MsnClass


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " & objMsn.Build & "; Module: " & objMsn.Module
            ctlAccount.Text = ""
            ctlPassword.Text = ""
            ctlRecipient.Text = ""
    		ctlMessage.Text = ""
            ctlResult.Text = ""
        End If
    End Sub

    Protected Sub ctlSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctlSend.Click
        objMsn.Clear()
        objMsn.MsnAccount = ctlAccount.Text
        objMsn.MsnPassword = ctlPassword.Text
        objMsn.Message = ctlMessage.Text
        objMsn.AddRecipient(ctlRecipient.Text)
        objMsn.Send()
        ' This line runs whether or not Send succeeded.
        ctlResult.Text = objMsn.LastError & ": " & objMsn.GetErrorDescription(objMsn.LastError)
    End Sub
End Class
