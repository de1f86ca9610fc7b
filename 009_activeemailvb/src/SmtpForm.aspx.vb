' An ASP.NET page that sends one email through the AEMAILLib SMTP component. On the first request
' it fills the format, priority and encoding lists and shows the component's build and module. On
' the Send postback it connects to the host, builds the message from the text boxes, sends it and
' disconnects. The server, mail and constants objects are page fields created anew on every
' request, so no connection or message survives between postbacks. The result box shows the error
' code and description after connecting and again after sending.
Option Explicit On

Imports AEMAILLib

Public Class SmtpForm
    Inherits System.Web.UI.Page

    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlBccAddress As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlCcAddress As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlToAddress As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlFromAddress As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlHost As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlSend As System.Web.UI.WebControls.Button
    Protected WithEvents ctlFormat As System.Web.UI.WebControls.DropDownList
    Protected WithEvents ctlPriority As System.Web.UI.WebControls.DropDownList
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label11 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlEncoding As System.Web.UI.WebControls.DropDownList
    Protected WithEvents Label10 As System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlBody As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlSubject As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlPassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlAccount As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label14 As System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlSecure As System.Web.UI.WebControls.CheckBox
    Protected WithEvents ctlAuthentication As System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label13 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As System.Web.UI.WebControls.Label

    Private objSmtpServer As New SmtpServer
    Private objSmtpMail As New SmtpMail
    Private objConstants As New EmailConstants

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The lists are filled only on the first request; refilling them on a postback would reset
        ' the user's choices before ctlSend_Click reads SelectedIndex.
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " + objSmtpServer.Build + "; Module: " + objSmtpServer.Module
            ctlFormat.Items.Clear()
            ctlFormat.Items.Add("Plain Text")
            ctlFormat.Items.Add("HTML")
            ctlFormat.SelectedIndex = 0
            ctlPriority.Items.Clear()
            ctlPriority.Items.Add("Highest Priority")
            ctlPriority.Items.Add("High Priority")
            ctlPriority.Items.Add("Normal Priority")
            ctlPriority.Items.Add("Low Priority")
            ctlPriority.Items.Add("Lowest Priority")
            ' Index 2 selects "Normal Priority", the middle of the five entries.
            ctlPriority.SelectedIndex = 2
            ctlEncoding.Items.Clear()
            ctlEncoding.Items.Add("Standard")
            ctlEncoding.Items.Add("UTF8")
            ctlEncoding.SelectedIndex = 0
        End If
    End Sub

    Protected Sub ctlSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlSend.Click
        objSmtpServer.Clear()
        objSmtpServer.LogFile = "c:\temp\smtp.log"
        If (ctlSecure.Checked) Then
            ' SetSecure is called before Connect so that port 465 applies to the connection opened
            ' below.
            objSmtpServer.SetSecure(465)
        End If
        If (ctlAuthentication.Checked) Then
            objSmtpServer.Connect(ctlHost.Text, ctlAccount.Text, ctlPassword.Text)
        Else
            ' Without authentication, empty strings are passed for account and password.
            objSmtpServer.Connect(ctlHost.Text, "", "")
        End If

        ' The box shows the code followed by its description. On a nonzero code the method returns
        ' here, so the connect error stays visible and no message is built or sent.
        ctlResult.Text = objSmtpServer.LastError & ": " & objSmtpServer.GetErrorDescription(objSmtpServer.LastError)

        If objSmtpServer.LastError <> 0 Then
            Return
        End If

        objSmtpMail.Clear()
        objSmtpMail.FromAddress = ctlFromAddress.Text
        ' Each address text box supplies both arguments of its call.
        objSmtpMail.AddTo(ctlToAddress.Text, ctlToAddress.Text)
        objSmtpMail.AddCc(ctlCcAddress.Text, ctlCcAddress.Text)
        objSmtpMail.AddBcc(ctlBccAddress.Text, ctlBccAddress.Text)
        objSmtpMail.Subject = ctlSubject.Text
        ' Priority takes the list index directly, so the order of items added in Page_Load decides
        ' the value. For example, Highest is 0, Normal is 2 and Lowest is 4, and reordering the
        ' items changes what is sent.
        objSmtpMail.Priority = ctlPriority.SelectedIndex

        ' Index 0 ("Standard") maps to the default encoding, and any other index maps to UTF8.
        If ctlEncoding.SelectedIndex = 0 Then
            objSmtpMail.Encoding = objConstants.asMESSAGE_ENCODING_DEFAULT
        Else
            objSmtpMail.Encoding = objConstants.asMESSAGE_ENCODING_UTF8
        End If

        If ctlFormat.SelectedIndex = 0 Then
            objSmtpMail.BodyType = objConstants.asMESSAGE_BODY_PLAIN
        Else
            objSmtpMail.BodyType = objConstants.asMESSAGE_BODY_HTML
        End If

        objSmtpMail.Body = ctlBody.Text

        objSmtpServer.Send(objSmtpMail)

        ' This overwrites the connect result with the outcome of Send.
        ctlResult.Text = objSmtpServer.LastError & ": " & objSmtpServer.GetErrorDescription(objSmtpServer.LastError)

        ' Disconnect runs after LastError is read, so the result box reflects Send rather than the
        ' disconnect.
        objSmtpServer.Disconnect()
    End Sub
End Class
