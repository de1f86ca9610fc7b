' Sends an SMS through a GSM device and shows the numeric result with its description. The first
' load fills the device list and the speed list. The click handler builds the message, choosing
' text or Unicode format. It then sets the device and speed on the protocol object, enters a PIN
' if one is given, and sends only if that step returns 0.
Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class SmsGsmForm
    Inherits System.Web.UI.Page

    Private objGsmProtocol As New AXmsCtrl.SmsProtocolGsm
    Private objSmsMessage As New AXmsCtrl.SmsMessage
    Private objConstants As New AXmsCtrl.SmsConstants


    ' Page loading event
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack Then Exit Sub

        ' Initialize information
        ctlInfo.Text = "Build: " & objGsmProtocol.Build & "; Module: " & objGsmProtocol.Module

        ' Initialize device drop-down list
        ctlDevices.Items.Clear()
        Dim lenDevices As Integer, index As Integer, strDevice As String
        lenDevices = objGsmProtocol.GetDeviceCount()
        ' A device count of 0 runs no passes, so the list then holds only the fixed COM entries.
        For index = 0 To lenDevices - 1
            strDevice = objGsmProtocol.GetDevice(index)
            ctlDevices.Items.Add(strDevice)
        Next
        ' The COM entries come after any detected devices, so the list always has at least eight
        ' items and index 0 is always valid.
        ctlDevices.Items.Add("COM1")
        ctlDevices.Items.Add("COM2")
        ctlDevices.Items.Add("COM3")
        ctlDevices.Items.Add("COM4")
        ctlDevices.Items.Add("COM5")
        ctlDevices.Items.Add("COM6")
        ctlDevices.Items.Add("COM7")
        ctlDevices.Items.Add("COM8")
        ctlDevices.SelectedIndex = 0

        ' Initialize device speed drop-down list
        ctlDeviceSpeed.Items.Clear()
        ' "Default" must stay at index 0, because the click handler maps that index to speed 0
        ' rather than parsing it.
        ctlDeviceSpeed.Items.Add("Default")
        ctlDeviceSpeed.Items.Add("1200")
        ctlDeviceSpeed.Items.Add("2400")
        ctlDeviceSpeed.Items.Add("4800")
        ctlDeviceSpeed.Items.Add("9600")
        ctlDeviceSpeed.Items.Add("19200")
        ctlDeviceSpeed.Items.Add("38400")
        ctlDeviceSpeed.Items.Add("57600")
        ctlDeviceSpeed.Items.Add("115200")
        ctlDeviceSpeed.SelectedIndex = 0
    End Sub

    ' Event when user clicks "Send Message" button
    Protected Sub ctlSendMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctlSendMessage.Click
        objSmsMessage.Clear()
        objSmsMessage.Recipient = ctlRecipient.Text
        objSmsMessage.Data = ctlMSG.Text
        ' The checkbox picks which format constant the message carries.
        If ctlUnicode.Checked = True Then
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_UNICODE
        Else
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_TEXT
        End If

        objGsmProtocol.Clear()
        objGsmProtocol.Device = ctlDevices.SelectedItem.ToString()
        If ctlDeviceSpeed.SelectedIndex = 0 Then
            objGsmProtocol.DeviceSpeed = 0
        Else
            ' Any other entry is parsed as the number it shows, so "9600" gives 9600.
            objGsmProtocol.DeviceSpeed = Integer.Parse(ctlDeviceSpeed.SelectedItem.ToString())
        End If


        ' With an empty PIN field this step is skipped and the send goes ahead directly.
        If ctlPinCode.Text <> "" Then
            objGsmProtocol.EnterPin(ctlPinCode.Text)
            ' This result is shown even when it is 0, and a later send then overwrites it.
            UpdateResult(objGsmProtocol.LastError)
            ' A nonzero PIN result leaves that error on screen and skips Send.
            If objGsmProtocol.LastError <> 0 Then
                Exit Sub 'in case of error
            End If
        End If

        objGsmProtocol.Send(objSmsMessage)
        UpdateResult(objGsmProtocol.LastError)
    End Sub

    ' Updating results
    Private Sub UpdateResult(ByVal numResult As Integer)
        ' A result of 5 shows as "5: " followed by the description for code 5.
        ctlResult.Text = numResult.ToString() + ": " + objGsmProtocol.GetErrorDescription(numResult)
    End Sub

End Class
