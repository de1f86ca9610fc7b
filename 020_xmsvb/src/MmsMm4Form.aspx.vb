Imports System.Web.UI.WebControls
Imports AXmsCtrl

Public Class MmsMm4Form
    Inherits System.Web.UI.Page

    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ctlHost As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlPassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlDomain As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlPort As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlAccount As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlRecipient As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlSender As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlSubject As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlMSG As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlAttachment As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlSendMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As Global.System.Web.UI.WebControls.Label

    Dim objMm4Protocol As New MmsProtocolMm4
    Dim objMmsMessage As New MmsMessage
    Dim objConstants As New MmsConstants

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " + objMm4Protocol.Build + "; Module: " + objMm4Protocol.Module
            ctlPort.Text = "25"
            ctlAttachment.Text = "C:\Windows\clock.avi"
        End If
    End Sub

    Protected Sub ctlSendMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSendMessage.Click
        Dim objSlide As New MmsSlide
        Dim objMmsMessage As New MmsMessage

        'Create a new slide and add text and the attachment
        objSlide.Clear()
        objSlide.AddText(ctlMSG.Text)
        objSlide.AddAttachment(ctlAttachment.Text)

        'Create a new Message and fill in the Recipients, From and Subject
        objMmsMessage.Clear()
        objMmsMessage.AddRecipient(ctlRecipient.Text, objConstants.asMMS_RECIPIENT_TO)
        objMmsMessage.From() = ctlSender.Text
        objMmsMessage.Subject() = ctlSubject.Text

        'Add the Slide to the Message
        objMmsMessage.AddSlide(objSlide)

        With objMm4Protocol
            'Set the Provider's Server Information
            .Clear()
            .ProviderHost() = ctlHost.Text
            .ProviderDomain() = ctlDomain.Text
            .ProviderAccount() = ctlAccount.Text
            .ProviderPassword() = ctlPassword.Text
            .ProviderPort() = Integer.Parse(ctlPort.Text)

            'Send the Message
            .Send(objMmsMessage)
        End With

        UpdateResult(objMm4Protocol.LastError)
    End Sub

    Private Sub UpdateResult(ByVal numResult As Integer)
        ctlResult.Text = numResult.ToString + ": " + objMm4Protocol.GetErrorDescription(numResult)
    End Sub

End Class
