Imports AXmsCtrl

Public Class MmsMm1Form
    Inherits System.Web.UI.Page

    Private objMm1Protocol As MmsProtocolMm1
    Private objMmsMessage As MmsMessage
    Private objConstants As MmsConstants

    Public Sub New()
        objMm1Protocol = New MmsProtocolMm1
        objMmsMessage = New MmsMessage
        objConstants = New MmsConstants
    End Sub


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Not IsPostBack) Then
            ctlInfo.Text = "Build: " & objMm1Protocol.Build & "; Module: " & objMm1Protocol.Module

            ctlDevices.Items.Clear()

            Dim i As Integer
            Dim n As Integer = objMm1Protocol.GetDeviceCount
            Dim strDev As String

            For i = 0 To n - 1
                strDev = objMm1Protocol.GetDevice(i)
                ctlDevices.Items.Add(strDev)
            Next

            ctlAttachment.Text = "C:\Windows\clock.avi"


        End If


    End Sub

    Protected Sub ctlSendMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlSendMessage.Click
        Dim objSlide As New MmsSlide
        Dim objMessage As New MmsMessage

        objSlide.Clear()
        objSlide.AddText(ctlMSG.Text)
        objSlide.AddAttachment(ctlAttachment.Text)

        objMessage.Clear()
        objMessage.AddRecipient(ctlRecipient.Text, objConstants.asMMS_RECIPIENT_TO)
        objMessage.From = ctlSender.Text
        objMessage.Subject = ctlSubject.Text
        objMessage.AddSlide(objSlide)

        objMm1Protocol.Clear()
        objMm1Protocol.Device = ctlDevices.SelectedItem.ToString

        objMm1Protocol.ProviderMMSC = ctlServer.Text
        objMm1Protocol.ProviderAPN = ctlAPN.Text
        objMm1Protocol.ProviderAPNAccount = ctlAPNLogin.Text
        objMm1Protocol.ProviderAPNPassword = ctlAPNPassword.Text
        objMm1Protocol.ProviderWAPGateway = ctlGateway.Text


        If ctlPinCode.Text <> "" Then
            objMm1Protocol.EnterPin(ctlPinCode.Text)
            UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)
            If (objMm1Protocol.LastError <> 0) Then
                Return
            End If
        End If

        objMm1Protocol.Connect()
        UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)
        If (objMm1Protocol.LastError <> 0) Then
            Return
        End If

        objMm1Protocol.Send(objMessage)
        UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)

        objMm1Protocol.Disconnect()

    End Sub

    Private Sub UpdateResult(ByVal numResult As Integer, ByVal strResponse As String)
        ctlResult.Text = numResult.ToString & ": " & objMm1Protocol.GetErrorDescription(numResult)
        ctlResponse.Text = strResponse
    End Sub

End Class
