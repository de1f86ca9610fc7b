' Sends an MMS message over the MM7 protocol from a web form, using the AXmsCtrl component. On the
' first request, Page_Load shows the component's build and module, clears the SSL box and presets
' the attachment path. The send button builds one slide, wraps it in a message and configures the
' protocol object with the provider settings before sending. UpdateResult then writes the
' protocol's last error code and its description into the result box. Option Strict Off allows
' late binding and implicit narrowing conversions in the calls on the component.
Option Strict Off
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AXmsCtrl

Public Class MmsMm7Form
    Inherits System.Web.UI.Page
#Region " Web Form Designer Generated Code "

    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ctlURL As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlUseSSL As System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlPassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlAccount As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label9 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlRecipient As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label12 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlSender As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label13 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlSubject As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlMSG As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label14 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlAttachment As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlSendMessage As System.Web.UI.WebControls.Button
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Page fields are created again with each request's page instance, so the protocol object used
    ''' by Page_Load, the click handler and UpdateResult holds no state from one postback to the
    ''' next.
    ''' </summary>
    Dim objMm7Protocol As New MmsProtocolMm7
    Dim objMmsMessage As New MmsMessage
    Dim objConstants As New MmsConstants

#End Region

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The IsPostBack guard keeps these defaults from overwriting values that the user typed
        ' before submitting.
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " & objMm7Protocol.Build & "; Module: " & objMm7Protocol.Module
            ctlUseSSL.Checked = False
            ctlAttachment.Text = "C:\Windows\clock.avi"
        End If
    End Sub

    Protected Sub ctlSendMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlSendMessage.Click
        ' MMS Message
        Dim objMmsSlide As New MmsSlide
        Dim objMmsMessage As New MmsMessage
        objMmsSlide.Clear()
        objMmsSlide.AddText(ctlMSG.Text)
        ' in case you need to add attachment
        objMmsSlide.AddAttachment(ctlAttachment.Text, 0)
        ' Add slide to the message
        '-----------------------------------------------------------
        objMmsMessage.Clear()
        ' The address goes in as a To recipient, and only the single address typed in the form is
        ' added.
        objMmsMessage.AddRecipient(ctlRecipient.Text, objConstants.asMMS_RECIPIENT_TO)
        objMmsMessage.From = ctlSender.Text
        objMmsMessage.Subject = ctlSubject.Text
        objMmsMessage.AddSlide(objMmsSlide)
        ' Send MMS to MMS Center
        '-----------------------------------------------------------
        objMm7Protocol.Clear()
        objMm7Protocol.ProviderURL = ctlURL.Text
        objMm7Protocol.ProviderWebAccount = ctlAccount.Text
        objMm7Protocol.ProviderWebPassword = ctlPassword.Text
        objMm7Protocol.ProviderUseSSL = ctlUseSSL.Checked

        ' this command will send message to MMS Center
        objMm7Protocol.Send(objMmsMessage)
        ' show some results
        UpdateResult(objMm7Protocol.LastError)
    End Sub

    ''' <summary>
    ''' The handler calls this only after Send, so the code is the outcome of that send. For a code
    ''' of 5, the box shows "5: " followed by the component's description for 5.
    ''' </summary>
    Private Sub UpdateResult(ByVal numResult As Integer)
        ctlResult.Text = numResult.ToString & ": " & objMm7Protocol.GetErrorDescription(numResult)
    End Sub
End Class
