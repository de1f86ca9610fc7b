' Windows Forms front end for an SMPP client session built on one shared SmsProtocolSmpp object.
' Connection fields and advanced settings are copied into that object, it connects, and each
' SmsMessage it sends is listed with the reference the server returns. A 2-second timer then polls
' delivery status for sent rows that are still pending, drains incoming messages into the received
' list, and has UpdateControls enable controls from the connection state and the mode chosen at
' connect time. The advanced-settings form stores the expert properties: they flow from the
' protocol object into the form on load, and from the form into the object on save and connect.
' After each library operation LastError is read, and it drives both the result label and whether
' the next step runs.
Imports System.IO
Imports Microsoft.Win32

Imports AXmsCtrl

Namespace Demo
Public Class SmsSmppForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The dialog forms are created once with the main form and reused, so settings made in them
    ''' persist between openings and are read back through their public fields.
    ''' </summary>
    Dim objSendOptionsForm As New SmsSendOptionsForm()
    Dim objSmppAdvancedForm As New SmsSmppAdvancedForm()
    Dim objWapForm As New SmsDataWapForm()
    Dim objAddressRangeForm As New SmsSmppAddressRange()

    ''' <summary>
    ''' One protocol session shared by every handler; Clear, provider loading, connecting, sending
    ''' and polling all change or read this same object.
    ''' </summary>
    Dim objSmppProtocol  As New SmsProtocolSmpp
    ''' <summary>
    ''' Used only to read named constants for modes and message formats.
    ''' </summary>
    Dim objConstants As New SmsConstants

    ''' <summary>
    ''' Makes the demo-server credit notice appear at most once per form instance, even across
    ''' reconnects.
    ''' </summary>
    Dim bInfoMessageShowed = False

    ''' <summary>
    ''' Set in ctlConnect_Click from the selected mode and read by UpdateControls to enable send or
    ''' receive controls; both start False, so nothing mode-dependent is enabled before a connect.
    ''' </summary>
    Dim bSender = False
    Dim bReceiver As Boolean = False

    Private Sub SmsSmppForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Seeds the advanced form from the defaults of the freshly created protocol object, so it
        ' holds values even if the default provider file below fails to load.
        objSmppAdvancedForm.numAdvSystemVersion = objSmppProtocol.SystemVersion
        objSmppAdvancedForm.strAdvSystemType = objSmppProtocol.SystemType
        objSmppAdvancedForm.strAdvAddressRange = objSmppProtocol.AddressRange
        objSmppAdvancedForm.strAdvSourceAddress = objSmppProtocol.SystemSourceAddress
        objSmppAdvancedForm.numAdvServerTimeout = objSmppProtocol.ServerTimeout
        objSmppAdvancedForm.numAdvServerKeepAlive = objSmppProtocol.ServerKeepAlive
        objSmppAdvancedForm.numAdvMaxThroughput = objSmppProtocol.SystemThroughput
        objSmppAdvancedForm.numAdvCharSet = objSmppProtocol.SystemCharSet
        objSmppAdvancedForm.numAdvSourceTON = objSmppProtocol.SystemSourceTON
        objSmppAdvancedForm.numAdvSourceNPI = objSmppProtocol.SystemSourceNPI
        objSmppAdvancedForm.numAdvDestinationTON = objSmppProtocol.SystemDestinationTON
        objSmppAdvancedForm.numAdvDestinationNPI = objSmppProtocol.SystemDestinationNPI

        ctlServer.Text = ""
        ctlSystemID.Text = ""
        ctlSystemPassword.Text = ""
        ctlServerPort.Text = ""
        ' Item order matters: SelectedIndex is assigned straight to SystemMode, so indexes 0, 1
        ' and 2 must line up with the library's mode constants in this order.
        ctlSystemMode.Items.Clear()
        ctlSystemMode.Items.Add("Transceiver")
        ctlSystemMode.Items.Add("Transmitter")
        ctlSystemMode.Items.Add("Receiver")
        ctlSystemMode.SelectedIndex = 0
        ctlMessageRecipient.Text = "<Enter the recipients phone number>"
        ctlMessage.Text = "Hello, world!"

        ' Path.GetTempPath ends with a separator, so plain concatenation gives a valid file path.
        ctlLogFile.Text = Path.GetTempPath & "SmppLog.txt"

        ' Column order matters because TmrQuery reads the reference from subitem 0 and writes the
        ' time and status into subitems 2 and 3.
        ctlSentMessages.Columns.Clear()
        ctlSentMessages.Columns.Add("Reference", 100, HorizontalAlignment.Left)
        ctlSentMessages.Columns.Add("Recipient", 100, HorizontalAlignment.Left)
        ctlSentMessages.Columns.Add("Time", 100, HorizontalAlignment.Left)
        ctlSentMessages.Columns.Add("Status", 100, HorizontalAlignment.Left)

        ctlReceivedMessages.Columns.Clear()
        ctlReceivedMessages.Columns.Add("Sender", 100, HorizontalAlignment.Left)
        ctlReceivedMessages.Columns.Add("Time", 100, HorizontalAlignment.Left)
        ctlReceivedMessages.Columns.Add("Message", 150, HorizontalAlignment.Left)

        ' If loading fails, only the result label shows the error, and the server, port, ID and
        ' password boxes stay empty as cleared above.
        LoadProviderConfigFromFile(GetProvidersDirectory() & "\Sms\Smpp\" & "activexperts.smpp")

        ' Runs before the first tick, so the form opens with connection-dependent controls already
        ' in the disconnected state.
        UpdateControls()

        ' Ticks every 2000 ms; the Closing handler disables it so polling stops once the form is
        ' closing.
        Timer1.Enabled = True
        Timer1.Interval = 2000
    End Sub

    Private Sub SmppForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Timer1.enabled = False
    End Sub

    ''' <summary>
    ''' Order per tick: refresh enabled state, poll pending delivery reports, then drain the
    ''' incoming queue.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UpdateControls()
        TmrQuery()
        TmrReceive()
    End Sub

    Private Sub ctlLoadProviderConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLoadProviderConfig.Click
        Dim strDirectory As String
        strDirectory = GetProvidersDirectory()
        strDirectory = strDirectory & "\Sms\Smpp"

        ' Cancelling leaves the current settings untouched, because loading only happens after OK.
        Dim dlg As New OpenFileDialog()
        dlg.Title = "Open"
        dlg.InitialDirectory = strDirectory
        dlg.Filter = "Dialup Connection Files (*.smpp)|*.smpp|All files (*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True
        If dlg.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        LoadProviderConfigFromFile(dlg.FileName)
    End Sub

    Private Sub ctlSaveProviderConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSaveProviderConfig.Click
        Dim strDirectory As String
        strDirectory = GetProvidersDirectory()
        strDirectory = strDirectory & "\Sms\Smpp\"

        ' Initialize all new properties to default values
        objSmppProtocol.Clear()

        ' Clear has already reset the protocol object, so only values copied here and from the
        ' advanced form end up in the saved file. The port box must hold a valid integer, or
        ' Int32.Parse throws before the dialog opens.
        objSmppProtocol.Server = ctlServer.Text
        objSmppProtocol.ServerPort = Int32.Parse(ctlServerPort.Text)
        objSmppProtocol.SystemID = ctlSystemID.Text
        objSmppProtocol.SystemPassword = ctlSystemPassword.Text

        ' take over the property settings Advanced Provider Settings
        objSmppProtocol.SystemVersion = objSmppAdvancedForm.numAdvSystemVersion
        objSmppProtocol.SystemType = objSmppAdvancedForm.strAdvSystemType
        objSmppProtocol.AddressRange = objSmppAdvancedForm.strAdvAddressRange
        objSmppProtocol.SystemSourceAddress = objSmppAdvancedForm.strAdvSourceAddress
        objSmppProtocol.ServerTimeout = objSmppAdvancedForm.numAdvServerTimeout
        objSmppProtocol.ServerKeepAlive = objSmppAdvancedForm.numAdvServerKeepAlive
        objSmppProtocol.SystemThroughput = objSmppAdvancedForm.numAdvMaxThroughput
        objSmppProtocol.SystemCharSet = objSmppAdvancedForm.numAdvCharSet
        objSmppProtocol.SystemSourceTON = objSmppAdvancedForm.numAdvSourceTON
        objSmppProtocol.SystemSourceNPI = objSmppAdvancedForm.numAdvSourceNPI
        objSmppProtocol.SystemDestinationTON = objSmppAdvancedForm.numAdvDestinationTON
        objSmppProtocol.SystemDestinationNPI = objSmppAdvancedForm.numAdvDestinationNPI


        ' The protocol object is already overwritten at this point, so cancelling this dialog
        ' still leaves it holding the form's values.
        Dim dlg As New SaveFileDialog()
        dlg.Title = "Save"
        dlg.InitialDirectory = strDirectory
        dlg.Filter = "Dialup Connection Files (*.smpp)|*.smpp|All files (*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True
        If dlg.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        objSmppProtocol.LogFile = ctlLogFile.Text
        ' The provider file is written from the protocol object's current properties, and the
        ' result label then reports the outcome code.
        objSmppProtocol.ProviderSaveConfig(dlg.FileName)
        UpdateResult(objSmppProtocol.LastError)
        If objSmppProtocol.LastError <> 0 Then
            Return
        End If
    End Sub

    Private Sub ctlAdvancedProviderSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlAdvancedProviderSettings.Click
        ' Modal dialog; its fields are read only when saving or connecting, so changes take effect
        ' on the next save or connect.
        objSmppAdvancedForm.ShowDialog()
    End Sub

    Private Sub ctlConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlConnect.Click

        ' Connection fields are copied on every connect, so edits made while disconnected always
        ' apply; the port box must parse as an integer.
        objSmppProtocol.Server = ctlServer.Text
        objSmppProtocol.ServerPort = Int32.Parse(ctlServerPort.Text)
        objSmppProtocol.SystemID = ctlSystemID.Text
        objSmppProtocol.SystemPassword = ctlSystemPassword.Text
        objSmppProtocol.SystemMode = ctlSystemMode.SelectedIndex

        ' Maps the mode to send and receive capability; a value that matches none of the cases
        ' leaves both flags as the previous connect set them.
        Select Case objSmppProtocol.SystemMode
            Case objConstants.asSMPPMODE_TRANSCEIVER
                bSender = True
                bReceiver = True
            Case objConstants.asSMPPMODE_TRANSMITTER
                bSender = True
                bReceiver = False
            Case objConstants.asSMPPMODE_RECEIVER
                bSender = False
                bReceiver = True
        End Select


        ' expert properties (only to be used with advice from ActiveXperts Support)
        objSmppProtocol.SystemVersion = objSmppAdvancedForm.numAdvSystemVersion
        objSmppProtocol.SystemType = objSmppAdvancedForm.strAdvSystemType
        objSmppProtocol.AddressRange = objSmppAdvancedForm.strAdvAddressRange
        objSmppProtocol.SystemSourceAddress = objSmppAdvancedForm.strAdvSourceAddress
        objSmppProtocol.ServerTimeout = objSmppAdvancedForm.numAdvServerTimeout
        objSmppProtocol.ServerKeepAlive = objSmppAdvancedForm.numAdvServerKeepAlive
        objSmppProtocol.SystemThroughput = objSmppAdvancedForm.numAdvMaxThroughput
        objSmppProtocol.SystemCharSet = objSmppAdvancedForm.numAdvCharSet
        objSmppProtocol.SystemSourceTON = objSmppAdvancedForm.numAdvSourceTON
        objSmppProtocol.SystemSourceNPI = objSmppAdvancedForm.numAdvSourceNPI
        objSmppProtocol.SystemDestinationTON = objSmppAdvancedForm.numAdvDestinationTON
        objSmppProtocol.SystemDestinationNPI = objSmppAdvancedForm.numAdvDestinationNPI

        ' The log path is taken from the text box at connect time; Send reassigns it before each
        ' message.
        objSmppProtocol.LogFile = ctlLogFile.Text

        ' The wait cursor covers only the blocking Connect call and is restored right after.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' connect
        objSmppProtocol.Connect()
        UpdateResult(objSmppProtocol.LastError)

        Windows.Forms.Cursor.Current = Cursors.Default

        ' The notice appears only after a successful connect to the demo host, and only once per
        ' form.
        If objSmppProtocol.LastError = 0 Then
            If Not bInfoMessageShowed And ctlServer.Text = "smpp.activexperts-labs.com" Then
                MessageBox.Show("The smpp.activexperts-labs.com server allows you to send " & _
                    "out only a few SMS messages, to any destination in the world." + ControlChars.CrLf + _
                    "If you need more credits, please apply for it using the following URL: " & _
                    "www.activexperts.com/support/smscredits.")
                bInfoMessageShowed = True
            End If
        End If

        ' Refreshes controls immediately instead of waiting up to 2 seconds for the next tick.
        UpdateControls()
    End Sub

    Private Sub ctlDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlDisconnect.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' disconnect
        objSmppProtocol.Disconnect()
        ' Disconnect errors are reported, but they do not stop the control refresh.
        UpdateResult(objSmppProtocol.LastError)
        Windows.Forms.Cursor.Current = Cursors.Default
        UpdateControls()
    End Sub

    Private Sub ctlWapPush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlWapPush.Click
        ' The WAP dialog's encoded payload replaces the message text and forces UDH format for the
        ' next send; ctlSend_Click resets this after that send.
        If objWapForm.ShowDialog() = DialogResult.OK Then
            ctlMessage.Text = objWapForm.strWAPCoding
            objSendOptionsForm.bUDH = True
        End If
    End Sub

    Private Sub ctlSendOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSendOptions.Click
        objSendOptionsForm.ShowDialog()
    End Sub

    Private Sub ctlSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSend.Click
        ' A fresh message is built for each send, and Clear resets it before its fields are
        ' filled.
        Dim msg As New SmsMessage

        msg.Clear()
        msg.Recipient = ctlMessageRecipient.Text
        msg.Data = ctlMessage.Text
        msg.RequestDeliveryStatus = objSendOptionsForm.bDeliveryReport


        ' The format is picked by overwriting in a fixed order, so later checks win. Example:
        ' Unicode checked with both immediate display and multipart set gives UNICODE_MULTIPART;
        ' with UDH set, DATA_UDH overrides everything.
        msg.Format = objConstants.asMESSAGEFORMAT_TEXT

        If ctlUnicode.Checked Then

            ' This is the Unicode field in the MMS-SMS Toolkit
            msg.Format = objConstants.asMESSAGEFORMAT_UNICODE
            If objSendOptionsForm.bImmediateDisplay Then
                msg.Format = objConstants.asMESSAGEFORMAT_UNICODE_FLASH
            End If
            If objSendOptionsForm.bMultipart Then
                msg.Format = objConstants.asMESSAGEFORMAT_UNICODE_MULTIPART
            End If

        Else

            msg.Format = objConstants.asMESSAGEFORMAT_TEXT

            If objSendOptionsForm.bImmediateDisplay Then
                msg.Format = objConstants.asMESSAGEFORMAT_TEXT_FLASH
            End If
            If objSendOptionsForm.bMultipart Then
                msg.Format = objConstants.asMESSAGEFORMAT_TEXT_MULTIPART
            End If

        End If

        If objSendOptionsForm.bUDH Then
            msg.Format = objConstants.asMESSAGEFORMAT_DATA_UDH
        End If

        objSmppProtocol.LogFile = ctlLogFile.Text

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Send returns the server reference that TmrQuery later uses to ask for delivery status.
        Dim strReference As String = objSmppProtocol.Send(msg)
        UpdateResult(objSmppProtocol.LastError)
        ' Only successful submissions are listed, so every row has a reference to query.
        If objSmppProtocol.LastError = 0 Then
            Dim New_Item As New ListViewItem(New String() {strReference, msg.Recipient, "n/a", "Submitted", Nothing})

            ' Tag:
            ' Every ListViewItem has a Tag that can hold an arbitrary 
            ' object. In our case, we will use the Tag property to hold a 
            ' bool to reflect if the status is completed
            New_Item.Tag = 0

            ctlSentMessages.Items.Add(New_Item)
        End If
        Windows.Forms.Cursor.Current = Cursors.Default

        ' After any UDH send attempt, successful or not, the send options are reset through
        ' ResetFlags and the encoded payload is cleared from the message box.
        If (objSendOptionsForm.bUDH = True) Then
            objSendOptionsForm.ResetFlags()
            ctlMessage.Text = ""
        End If
    End Sub

    Private Sub ctlClearSent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlClearSent.Click
        ctlSentMessages.Items.Clear()
    End Sub

    Private Sub ctlSetupReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSetupReceive.Click
        ' set the initial address range in the dialog
        Dim achTrimSet(1) As Char
        ' Stored ranges carry a leading S that the dialog should not show; TrimStart strips every
        ' leading s or S, so "S1234" becomes "1234" and "sS12" becomes "12".
        achTrimSet(0) = "s"
        achTrimSet(1) = "S"
        objAddressRangeForm.strAddressRange = objSmppAdvancedForm.strAdvAddressRange
        objAddressRangeForm.strAddressRange = objAddressRangeForm.strAddressRange.TrimStart(achTrimSet)

        ' Cancelling or leaving the range empty keeps the old range and the current connection.
        If objAddressRangeForm.ShowDialog() <> Windows.Forms.DialogResult.OK Or objAddressRangeForm.strAddressRange = "" Then
            Return
        End If

        ' The prefix is added back so the stored value keeps its earlier form, for example "1234"
        ' is stored as "S1234".
        objSmppAdvancedForm.strAdvAddressRange = "S" + objAddressRangeForm.strAddressRange


        ' A reconnect is needed because the address range reaches the protocol object only in
        ' ctlConnect_Click; the handlers are called directly with Nothing, which neither of them
        ' reads.
        ctlDisconnect_Click(Nothing, Nothing)
        ctlConnect_Click(Nothing, Nothing)

    End Sub

    Private Sub ctlClearReceived_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlClearReceived.Click
        ctlReceivedMessages.Items.Clear()
    End Sub

    Private Sub ctlView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlView.Click
        ' Opens the log with the shell's default program for its file type; nothing happens if the
        ' file does not exist yet.
        If File.Exists(ctlLogFile.Text) Then
            System.Diagnostics.Process.Start(ctlLogFile.Text)
        End If
    End Sub

    Private Sub ctlUrlSmppProviders_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ctlUrlSmppProviders.LinkClicked
        System.Diagnostics.Process.Start("http://www.activexperts.com/xmstoolkit/smpplist/")
    End Sub

    Private Sub ctlUrlRecipientFormat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ctlUrlRecipientFormat.LinkClicked
        System.Diagnostics.Process.Start("http://www.activexperts.com/support/xmstoolkit?kb=Q4300020#Q4300020")
    End Sub

    Private Sub ctlUrlNotReceived_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ctlUrlNotReceived.LinkClicked
        System.Diagnostics.Process.Start("http://www.activexperts.com/support/xmstoolkit/?kb=Q4240140")
    End Sub

    ''' <summary>
    ''' strFilename has no declared type, so it is an Object passed straight through. This runs at
    ''' startup and from the load button; on error it returns before touching any field, leaving the
    ''' text boxes and advanced form as they were.
    ''' </summary>
    Private Sub LoadProviderConfigFromFile(ByVal strFilename)
        ' Initialize all new properties to default values
        objSmppProtocol.Clear()

        ' Set the name of a logfile; all 'raw' SMPP-sends will be logged
        objSmppProtocol.LogFile = ctlLogFile.Text

        objSmppProtocol.ProviderLoadConfig(strFilename)
        UpdateResult(objSmppProtocol.LastError)
        If objSmppProtocol.LastError <> 0 Then
            Return
        End If

        ' Runs only on success: provider-file values go into the visible fields and then into the
        ' advanced form, which later saves and connects read.
        ctlServer.Text = objSmppProtocol.Server
        ctlServerPort.Text = CStr(objSmppProtocol.ServerPort)
        ctlSystemID.Text = objSmppProtocol.SystemID
        ctlSystemPassword.Text = objSmppProtocol.SystemPassword

        ' take over the property settings Advanced Provider Settings
        objSmppAdvancedForm.numAdvSystemVersion = objSmppProtocol.SystemVersion
        objSmppAdvancedForm.strAdvSystemType = objSmppProtocol.SystemType
        objSmppAdvancedForm.strAdvAddressRange = objSmppProtocol.AddressRange
        objSmppAdvancedForm.strAdvSourceAddress = objSmppProtocol.SystemSourceAddress
        objSmppAdvancedForm.numAdvServerTimeout = objSmppProtocol.ServerTimeout
        objSmppAdvancedForm.numAdvServerKeepAlive = objSmppProtocol.ServerKeepAlive
        objSmppAdvancedForm.numAdvMaxThroughput = objSmppProtocol.SystemThroughput
        objSmppAdvancedForm.numAdvCharSet = objSmppProtocol.SystemCharSet
        objSmppAdvancedForm.numAdvSourceTON = objSmppProtocol.SystemSourceTON
        objSmppAdvancedForm.numAdvSourceNPI = objSmppProtocol.SystemSourceNPI
        objSmppAdvancedForm.numAdvDestinationTON = objSmppProtocol.SystemDestinationTON
        objSmppAdvancedForm.numAdvDestinationNPI = objSmppProtocol.SystemDestinationNPI
    End Sub

    Private Sub UpdateControls()
        ' Settings and config buttons are editable only while disconnected, so the on-screen
        ' settings match those copied into the session at connect time.
        ctlServer.Enabled = Not objSmppProtocol.IsConnected
        ctlServerPort.Enabled = Not objSmppProtocol.IsConnected
        ctlSystemID.Enabled = Not objSmppProtocol.IsConnected
        ctlSystemPassword.Enabled = Not objSmppProtocol.IsConnected
        ctlSystemMode.Enabled = Not objSmppProtocol.IsConnected

        ctlLoadProviderConfig.Enabled = Not objSmppProtocol.IsConnected
        ctlSaveProviderConfig.Enabled = Not objSmppProtocol.IsConnected
        ctlAdvancedProviderSettings.Enabled = Not objSmppProtocol.IsConnected

        ctlConnect.Enabled = Not objSmppProtocol.IsConnected
        ctlDisconnect.Enabled = objSmppProtocol.IsConnected

        ' Send controls need both a live connection and a transmitting mode; for example, Receiver
        ' mode leaves bSender False, so these stay disabled even when connected.
        ctlMessageRecipient.Enabled = objSmppProtocol.IsConnected And bSender
        ctlMessage.Enabled = objSmppProtocol.IsConnected And bSender
        ctlUnicode.Enabled = objSmppProtocol.IsConnected And bSender
        ctlWapPush.Enabled = objSmppProtocol.IsConnected And bSender
        ctlSend.Enabled = objSmppProtocol.IsConnected And bSender
        ctlSendOptions.Enabled = objSmppProtocol.IsConnected And bSender

        ctlSentMessages.Enabled = objSmppProtocol.IsConnected And bSender
        ctlClearSent.Enabled = objSmppProtocol.IsConnected And bSender

        ' The received list and its clear button need a connection and a receiving mode, so
        ' Transmitter mode disables them.
        ctlReceivedMessages.Enabled = objSmppProtocol.IsConnected And bReceiver
        ctlClearReceived.Enabled = objSmppProtocol.IsConnected And bReceiver

        ' The address-range button and its help link appear only for the demo host while connected
        ' in a receiving mode; otherwise they are hidden, not just disabled.
        If (ctlServer.Text = "smpp.activexperts-labs.com") And objSmppProtocol.IsConnected And bReceiver Then
            ctlSetupReceive.Enabled = True
            ctlSetupReceive.Show()
            ctlUrlNotReceived.Show()
        Else
            ctlSetupReceive.Enabled = False
            ctlSetupReceive.Hide()
            ctlUrlNotReceived.Hide()
        End If
    End Sub

    Private Sub UpdateResult(ByVal numResult As Integer)
        ' Shows the numeric code, then ": ", then the library's description for that code, so a
        ' code of 0 appears as "0: " followed by its description text.
        ctlResult.Text = numResult.ToString() + ": " + objSmppProtocol.GetErrorDescription(numResult)
    End Sub

    Private Sub TmrQuery()

        ' Querying needs a live session, so rows simply stay pending while disconnected.
        If Not objSmppProtocol.IsConnected Then Exit Sub

        Dim i As Integer
        Dim item As ListViewItem
        Dim nCount As Integer
        Dim deliveryStatus As SmsDeliveryStatus

        nCount = ctlSentMessages.Items.Count

        For i = 0 To nCount - 1
            item = ctlSentMessages.Items.Item(i)
            ' Tag is 0 for new rows and later holds IsCompleted. The late-bound comparison treats
            ' False as 0, so a row keeps being queried until it reports completed; after that True
            ' no longer equals 0 and the row is skipped.
            If item.Tag = 0 Then
                deliveryStatus = objSmppProtocol.QueryStatus(item.SubItems(0).Text, 0)
                ' On success the status text is always updated, but the time column only once the
                ' status is completed; on failure the row stays pending and is retried on the next
                ' tick.
                If objSmppProtocol.LastError = 0 Then
                    item.Tag = deliveryStatus.IsCompleted
                    If deliveryStatus.IsCompleted Then
                        item.SubItems(2).Text = deliveryStatus.StatusCompletedTime
                    End If
                    item.SubItems(3).Text = deliveryStatus.StatusDescription
                Else
                    UpdateResult(objSmppProtocol.LastError)
                End If
            End If
        Next

    End Sub

    Private Sub TmrReceive()
        Dim message As SmsMessage
        Dim item As ListViewItem

        ' Drains the queue each tick: GetFirstMessage starts the sequence and GetNextMessage
        ' continues it. The loop ends only when LastError becomes non-zero, so that is how the end
        ' of the queue must be signalled.
        message = objSmppProtocol.GetFirstMessage()
        While objSmppProtocol.lastError = 0
            ' Columns follow the received list built in Load: sender, time, then message text.
            item = New ListViewItem(New String() {message.Sender, message.Time, message.Data, Nothing})
            ctlReceivedMessages.Items.Add(item)
            message = objSmppProtocol.GetNextMessage()
        End While
    End Sub

    ''' <summary>
    ''' No return type is declared, so this returns Object; callers append subfolders such as
    ''' \Sms\Smpp to it. It reads InstallRoot from a key opened read-only under HKEY_LOCAL_MACHINE
    ''' and appends \Providers.
    ''' </summary>
    Private Function GetProvidersDirectory()
        Dim RegKey As RegistryKey
        RegKey = Registry.LocalMachine.OpenSubKey("Software\ActiveXperts\SMS and MMS Toolkit", False)
        GetProvidersDirectory = RegKey.GetValue("InstallRoot") & "\Providers"
        RegKey.Close()
    End Function


End Class
End Namespace
