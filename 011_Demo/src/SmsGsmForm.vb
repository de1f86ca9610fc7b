' Drives a GSM modem through one shared SMS protocol object. On load the form fills the device and
' speed lists. Each action then copies the selected device, speed and log path into that object
' before calling EnterPin, Send, QueryStatus or Receive, and most actions show LastError through
' UpdateResult. The option dialogs are created once as fields, so the flags set in them persist
' and are read when a message is sent or received. Sent messages are tracked in a list view whose
' item Tag records whether delivery is completed, and each status query polls only the items not
' yet completed.
Imports System.IO
Imports AXmsCtrl

Namespace Demo
Public Class SmsGsmForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Each dialog is created once and reused, so choices made in one ShowDialog call stay set for
    ''' later sends and receives until they are changed or reset.
    ''' </summary>
    Dim objSendOptionsForm As New SmsSendOptionsForm
    Dim objWapForm As New SmsDataWapForm
    Dim objGsmReceiveOptionsForm As New SmsGsmReceiveOptionsForm
    Dim objPincodeForm As New PincodeForm

    ''' <summary>
    ''' Every handler shares this one protocol object and rewrites Device, DeviceSpeed and LogFile
    ''' before using it, so calls follow the current screen selections.
    ''' </summary>
    Dim objGsmProtocol As New SmsProtocolGsm
    Dim objConstants As New SmsConstants

    Private Sub SmsGsmForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strDevice As String

        ctlDevices.Items.Clear()
        ' Devices reported by the protocol come first, then fixed COM1 to COM8 entries, so the
        ' list is never empty and index 0 is always valid; with two reported devices, COM1 lands
        ' at index 2.
        Dim numDevices As Integer = objGsmProtocol.GetDeviceCount()
        For numDevice As Integer = 0 To numDevices - 1
            strDevice = objGsmProtocol.GetDevice(numDevice)
            ctlDevices.Items.Add(strDevice)
        Next

        ctlDevices.Items.Add("COM1")
        ctlDevices.Items.Add("COM2")
        ctlDevices.Items.Add("COM3")
        ctlDevices.Items.Add("COM4")
        ctlDevices.Items.Add("COM5")
        ctlDevices.Items.Add("COM6")
        ctlDevices.Items.Add("COM7")
        ctlDevices.Items.Add("COM8")

        ' Setting the index raises SelectedIndexChanged, which runs UpdateControls.
        ctlDevices.SelectedIndex = 0

        ctlDeviceSpeed.Items.Clear()
        ' Index 0, "Default", is mapped to DeviceSpeed 0 in every handler; any other entry is
        ' parsed as an integer, so "9600" becomes 9600.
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

        ' The View button opens this file only if it exists.
        ctlLogFile.Text = System.IO.Path.GetTempPath & "GsmLog.txt"

        ctlRecipient.Text = "<Recipients mobile number>"
        ctlMessage.Text = "<type your message here>"

        ' Sent messages
        ctlSentMessages.Columns.Clear()
        ' Column order matches the Items array built in ctlSend_Click: ctlQuerySent_Click reads
        ' SubItems(0) as the reference and writes the time into SubItems(2) and the status into
        ' SubItems(3).
        ctlSentMessages.Columns.Add("Reference", 60, HorizontalAlignment.Left)
        ctlSentMessages.Columns.Add("Recipient", 80, HorizontalAlignment.Left)
        ctlSentMessages.Columns.Add("Time", 80, HorizontalAlignment.Left)
        ctlSentMessages.Columns.Add("Status", 100, HorizontalAlignment.Left)

        ' Receive messages
        ctlReceivedMessages.Items.Clear()
        ctlReceivedMessages.Columns.Clear()
        ctlReceivedMessages.Columns.Add("Sender", 150, HorizontalAlignment.Left)
        ctlReceivedMessages.Columns.Add("Message", 300, HorizontalAlignment.Left)

        UpdateControls()

    End Sub

    Private Sub ctlPincode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlPincode.Click
        Dim strPincode As String

        ' Start Pincode
        If objPincodeForm.ShowDialog() = DialogResult.OK And objPincodeForm.strPincode <> "" Then
            strPincode = objPincodeForm.strPincode

            objGsmProtocol.Device = ctlDevices.SelectedItem.ToString()
            If ctlDeviceSpeed.SelectedIndex = 0 Then
                objGsmProtocol.DeviceSpeed = 0
            Else
                objGsmProtocol.DeviceSpeed = Int32.Parse(ctlDeviceSpeed.SelectedItem.ToString())
            End If
            objGsmProtocol.LogFile = ctlLogFile.Text

            ' The wait cursor covers only the blocking modem call.
            Cursor.Current = Cursors.WaitCursor
            objGsmProtocol.EnterPin(strPincode)
            UpdateResult(objGsmProtocol.LastError)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub ctlWapPush_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlWapPush.Click
        ' WAP Push
        If objWapForm.ShowDialog() = DialogResult.OK Then
            ' The encoded push replaces the message text and sets bUDH, so the next Send uses the
            ' UDH data format; that send then resets the flags and clears the text.
            ctlMessage.Text = objWapForm.strWAPCoding
            objSendOptionsForm.bUDH = True
        End If
    End Sub

    Private Sub ctlSendOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSendOptions.Click
        objSendOptionsForm.ShowDialog()
    End Sub

    Private Sub ctlSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSend.Click
        Dim objMessage As New SmsMessage
        Dim strMessageId As String
        Dim objSendItem As ListViewItem

        objMessage.Clear()
        objMessage.Recipient = ctlRecipient.Text
        objMessage.Data = ctlMessage.Text
        ' The format is chosen in priority order: text or Unicode first, then flash, then
        ' multipart overriding flash, then UDH overriding all. For example, Unicode with both
        ' immediate display and multipart ends as UNICODE_MULTIPART.
        objMessage.Format = objConstants.asMESSAGEFORMAT_TEXT

        If objSendOptionsForm.bDeliveryReport = True Then
            objMessage.RequestDeliveryStatus = -1 ' TRUE
        Else
            objMessage.RequestDeliveryStatus = 0 ' FALSE
        End If

        If ctlUnicode.Checked = True Then ' Unicode
            objMessage.Format = objConstants.asMESSAGEFORMAT_UNICODE
            If objSendOptionsForm.bImmediateDisplay = True Then
                objMessage.Format = objConstants.asMESSAGEFORMAT_UNICODE_FLASH
            End If
            If objSendOptionsForm.bMultipart = True Then
                objMessage.Format = objConstants.asMESSAGEFORMAT_UNICODE_MULTIPART
            End If
        Else ' Normal
            objMessage.Format = objConstants.asMESSAGEFORMAT_TEXT
            If objSendOptionsForm.bImmediateDisplay = True Then
                objMessage.Format = objConstants.asMESSAGEFORMAT_TEXT_FLASH
            End If
            If objSendOptionsForm.bMultipart = True Then
                objMessage.Format = objConstants.asMESSAGEFORMAT_TEXT_MULTIPART
            End If
        End If

        ' UDH
        If objSendOptionsForm.bUDH = True Then
            objMessage.Format = objConstants.asMESSAGEFORMAT_DATA_UDH
        End If

        ' Clear runs before the settings are copied, so the send starts from fresh protocol state.
        objGsmProtocol.Clear()
        objGsmProtocol.Device = ctlDevices.SelectedItem.ToString()
        If ctlDeviceSpeed.SelectedIndex = 0 Then
            objGsmProtocol.DeviceSpeed = 0
        Else
            objGsmProtocol.DeviceSpeed = Int32.Parse(ctlDeviceSpeed.SelectedItem.ToString())
        End If
        objGsmProtocol.LogFile = ctlLogFile.Text

        Cursor.Current = Cursors.WaitCursor
        strMessageId = objGsmProtocol.Send(objMessage)
        UpdateResult(objGsmProtocol.LastError)

        ' Update list
        If objGsmProtocol.LastError = 0 Then
            ' Indices 0 to 3 fill the four columns; time and status start as "n/a" until a query
            ' reports completion.
            Dim Items(4) As String

            Items(0) = strMessageId
            Items(1) = objMessage.Recipient
            Items(2) = "n/a"
            Items(3) = "n/a"
            objSendItem = New ListViewItem(Items)
            ' A Tag of 0 makes the query loop treat the item as not yet completed.
            objSendItem.Tag = 0 'Completed = FALSE
            ctlSentMessages.Items.Insert(0, objSendItem)

            ' Query the send messages immediately
            ctlQuerySent_Click(Nothing, Nothing)
        End If

        Cursor.Current = Cursors.Default

        ' Reset flags
        If objSendOptionsForm.bUDH = True Then
            objSendOptionsForm.ResetFlags()
            ctlMessage.Text = ""
        End If
    End Sub

    Private Sub ctlQuerySent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlQuerySent.Click
        Dim numMessages, numMessage As Integer
        Dim numDeliveryStatus As SmsDeliveryStatus

        Dim objSendItem As ListViewItem

        ' The count is taken once, before the loop; the loop only updates existing items and never
        ' adds new ones.
        numMessages = ctlSentMessages.Items.Count

        objGsmProtocol.Device = ctlDevices.SelectedItem.ToString()
        If ctlDeviceSpeed.SelectedIndex = 0 Then
            objGsmProtocol.DeviceSpeed = 0
        Else
            objGsmProtocol.DeviceSpeed = Int32.Parse(ctlDeviceSpeed.SelectedItem.ToString())
        End If
        objGsmProtocol.LogFile = ctlLogFile.Text

        ' Check all undelivered messages and update its status
        For numMessage = 0 To numMessages - 1
            objSendItem = ctlSentMessages.Items(numMessage)

            ' Not on a Tag of 0 gives true, so new items are queried; once a query stores a
            ' completed value, later polls skip the item.
            If Not objSendItem.Tag Then ' delivery status not completed yet
                numDeliveryStatus = objGsmProtocol.QueryStatus(objSendItem.SubItems(0).Text)

                ' On error the item is left unchanged and is queried again on the next poll; this
                ' handler does not call UpdateResult.
                If objGsmProtocol.LastError = 0 Then ' no error

                    ' Update status in the list too
                    objSendItem.Tag = numDeliveryStatus.IsCompleted
                    ' The completion time is written only once the message completes, while the
                    ' description is refreshed on every successful query.
                    If numDeliveryStatus.IsCompleted Then objSendItem.SubItems(2).Text = numDeliveryStatus.StatusCompletedTime
                    objSendItem.SubItems(3).Text = numDeliveryStatus.StatusDescription
                End If
            End If
        Next
    End Sub

    Private Sub ctlReceiveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlReceiveOptions.Click
        objGsmReceiveOptionsForm.ShowDialog()
    End Sub

    Private Sub ctlReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlReceive.Click
        Dim objMessage As SmsMessage
        Dim numMessages, numMessage, numFormat As Integer
        Dim objReceiveItem As ListViewItem
        Dim Items(2) As String

        ' Old results are cleared first, so a failed or empty receive leaves an empty list.
        ctlReceivedMessages.Items.Clear()

        objGsmProtocol.Clear()
        objGsmProtocol.Device = ctlDevices.SelectedItem.ToString()
        If ctlDeviceSpeed.SelectedIndex = 0 Then
            objGsmProtocol.DeviceSpeed = 0
        Else
            objGsmProtocol.DeviceSpeed = Int32.Parse(ctlDeviceSpeed.SelectedItem.ToString())
        End If
        objGsmProtocol.LogFile = ctlLogFile.Text
        ' The storage choice comes from the receive options dialog, which keeps its value between
        ' receives.
        objGsmProtocol.MessageStorage = objGsmReceiveOptionsForm.numMessageStorage

        Cursor.Current = Cursors.WaitCursor

        ' Receive messages
        numMessages = objGsmProtocol.Receive()

        UpdateResult(objGsmProtocol.LastError)

        If objGsmProtocol.LastError = 0 And numMessages > 0 Then
            For numMessage = 0 To numMessages - 1
                objMessage = objGsmProtocol.GetMessage(numMessage)
                numFormat = objMessage.Format
                Items(0) = objMessage.Sender
                ' Messages in the raw data format show a placeholder instead of their content.
                If numFormat <> objConstants.asMESSAGEFORMAT_DATA Then
                    Items(1) = objMessage.Data
                Else
                    Items(1) = "<DATA>"
                End If
                objReceiveItem = New ListViewItem(Items)
                ctlReceivedMessages.Items.Add(objReceiveItem)
            Next
        End If

        ' Deletion depends only on the option flag and runs after the list has been filled.
        If objGsmReceiveOptionsForm.bDeleteAfterReceive Then
            objGsmProtocol.DeleteAllMessages(1)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ctlView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlView.Click
        ' The file opens in the shell's associated application; a missing file does nothing.
        If File.Exists(ctlLogFile.Text) Then
            System.Diagnostics.Process.Start(ctlLogFile.Text)
        End If
    End Sub

    Private Sub ctlListGsmModems_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ctlListGsmModems.LinkClicked
        ' Opens the web page in the default browser.
        System.Diagnostics.Process.Start("http://www.bradenor.com/sales/bx004/")
    End Sub

    Private Sub ctlUrlRecipientFormat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ctlUrlRecipientFormat.LinkClicked
        System.Diagnostics.Process.Start("http://www.bradenor.com/support/xmstoolkit?kb=Q4200015" & "#Q4200015")
    End Sub

    Private Sub UpdateControls()
        Dim value As String = ctlDevices.SelectedItem.ToString()

        ' This is a case-insensitive match on the first three characters, so "com3" enables the
        ' speed list and a device name without that prefix disables it. A disabled list keeps its
        ' selection, which the handlers still read.
        If String.Compare(value, 0, "COM", 0, 3, True) = 0 Then ' Case insensitive lookup.
            ctlDeviceSpeed.Enabled = True
        Else
            ctlDeviceSpeed.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' The handler is bound to SelectedIndexChanged, so it also runs when the index is set in code.
    ''' </summary>
    Private Sub ctlDevices_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlDevices.SelectedIndexChanged
        UpdateControls()
    End Sub

    ' Display result information
    Private Sub UpdateResult(ByVal numResult As Integer)
        ' Shows the numeric code followed by the protocol's description of it, such as "0: " and
        ' the text for code 0.
        ctlResult.Text = numResult.ToString() & ": " & objGsmProtocol.GetErrorDescription(numResult)
    End Sub

End Class
End Namespace
