Imports AXmsCtrl
Public Class SmsSmppForm
    Inherits System.Web.UI.Page

    ' ### Declaration XMS SMPP components #########################################

    Private objSmppProtocol As Object = New SmsProtocolSmppClass
    Private objSmsMessage As Object = New SmsMessageClass
    Private objConstants As Object = New SmsConstantsClass

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' ### Initialisation - Only needs to be done once #############################

        If (Page.IsPostBack = False) Then

            ' Show version of components
            ctlInfo.Text = "Build: " & objSmppProtocol.Build & "; Module: " & objSmppProtocol.Module

            ' Get a valid Gateway account. Calls a function in this project.
            Dim strAccount As String = ""
            Dim strPassword As String = ""
            GetSmsDemoAccountInfo(strAccount, strPassword)

            ' Initialize fields
            ctlServer.Text = "smpp.activexperts-labs.com"
            ctlServerPort.Text = "2775"
            ctlSystemID.Text = strAccount
            ctlSystemPassword.Text = strPassword
            ctlSystemType.Text = "SMPP"
            ctlSourceAddress.Text = "+31612345678"
            ctlRecipient.Text = "[Recipient]"
            ctlMessage.Text = "[Message]"
        End If

    End Sub

    Protected Sub ctlSendMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSendMessage.Click

        ' Clear a variable holding the message instance.
        objSmsMessage.Clear()

        ' Disable delivery status when sending the message.
        objSmsMessage.RequestDeliveryStatus = 0

        ' Set message parameters.
        objSmsMessage.Recipient = ctlRecipient.Text
        objSmsMessage.Data = ctlMessage.Text
        If (ctlUnicode.Checked = True) Then
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_UNICODE
        Else
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_TEXT
        End If

        ' Clear SMPP object.
        objSmppProtocol.Clear()

        ' Submit data to the SMS protocol object.
        objSmppProtocol.Server = ctlServer.Text
        objSmppProtocol.ServerPort = Int32.Parse(ctlServerPort.Text)
        objSmppProtocol.SystemID = ctlSystemID.Text
        objSmppProtocol.SystemPassword = ctlSystemPassword.Text
        objSmppProtocol.SystemType = ctlSystemType.Text
        objSmppProtocol.SystemSourceAddress = ctlSourceAddress.Text
        objSmppProtocol.SystemMode = objConstants.asSMPPMODE_TRANSMITTER

        ' Logon to the SMPP Server.
        objSmppProtocol.Connect()
        UpdateResult(objSmppProtocol.LastError)
        If objSmppProtocol.LastError <> 0 Then
            Exit Sub
        End If

        ' Send the message.
        Dim strMessageId As String = objSmppProtocol.Send(objSmsMessage)
        UpdateResult(objSmppProtocol.LastError)

        ' If the message has been sent, check its status.
        If objSmppProtocol.LastError = 0L Then
            ' Wait a certain amount of time.
            System.Threading.Thread.Sleep(2000)

            ' Query status.
            Dim objSmsDeliveryStatus As SmsDeliveryStatus = objSmppProtocol.QueryStatus(strMessageId, True)
            If objSmsDeliveryStatus Is Nothing Then
                ctlMessageStatus.Text = "Failed to check delivery."
            Else
                ctlMessageStatus.Text = objSmsDeliveryStatus.Status.ToString + " (" + objSmsDeliveryStatus.StatusDescription + ")"
            End If
        End If

        ' Logoff.
        objSmppProtocol.Disconnect()
    End Sub

    Private Sub UpdateResult(ByVal numResult As Integer)
        ctlResult.Text = numResult.ToString + ": " & objSmppProtocol.GetErrorDescription(numResult)
    End Sub

    ' Reads the SMS demo account information installed on the system.
    Private Function GetSmsDemoAccountInfo(ByRef strGwAccount As Object, ByRef strGwPassword As Object) As Boolean
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\ActiveXperts\\SMS and MMS Toolkit", False)
        Dim strInstallDir As String = regKey.GetValue("InstallRoot").ToString
        regKey.Close()
        Dim strAccountFileName As String = strInstallDir + "\\Utilities\\activexperts-labs.txt"

        If (System.IO.File.Exists(strAccountFileName) = False) Then
            Return False
        End If

        Dim sr As System.IO.StreamReader
        sr = System.IO.File.OpenText(strAccountFileName)
        sr.ReadLine()
        strGwAccount = CType(sr.ReadLine(), String)
        strGwPassword = CType(sr.ReadLine(), String)
        Return True
    End Function

End Class
