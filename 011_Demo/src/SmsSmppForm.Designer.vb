Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsSmppForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ctlUrlNotReceived = New System.Windows.Forms.LinkLabel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ctlSetupReceive = New System.Windows.Forms.Button
        Me.ctlClearReceived = New System.Windows.Forms.Button
        Me.ctlReceivedMessages = New System.Windows.Forms.ListView
        Me.ctlClearSent = New System.Windows.Forms.Button
        Me.ctlSentMessages = New System.Windows.Forms.ListView
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ctlUnicode = New System.Windows.Forms.CheckBox
        Me.ctlUrlRecipientFormat = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.GroupBox
        Me.ctlAdvancedProviderSettings = New System.Windows.Forms.Button
        Me.ctlSaveProviderConfig = New System.Windows.Forms.Button
        Me.ctlLoadProviderConfig = New System.Windows.Forms.Button
        Me.ctlUrlSmppProviders = New System.Windows.Forms.LinkLabel
        Me.Label9 = New System.Windows.Forms.Label
        Me.ctlDisconnect = New System.Windows.Forms.Button
        Me.ctlConnect = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ctlSystemMode = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ctlServerPort = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ctlSystemPassword = New System.Windows.Forms.TextBox
        Me.ctlSystemID = New System.Windows.Forms.TextBox
        Me.ctlServer = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ctlView = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.ctlLogFile = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ctlResult = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ctlWapPush = New System.Windows.Forms.Button
        Me.ctlSendOptions = New System.Windows.Forms.Button
        Me.ctlSend = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.ctlMessage = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ctlMessageRecipient = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Label6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctlUrlNotReceived
        '
        Me.ctlUrlNotReceived.Location = New System.Drawing.Point(88, 104)
        Me.ctlUrlNotReceived.Name = "ctlUrlNotReceived"
        Me.ctlUrlNotReceived.Size = New System.Drawing.Size(364, 16)
        Me.ctlUrlNotReceived.TabIndex = 3
        Me.ctlUrlNotReceived.TabStop = True
        Me.ctlUrlNotReceived.Text = "Help, I didn't receive the SMS message on my mobile phone"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ctlSetupReceive)
        Me.GroupBox5.Controls.Add(Me.ctlClearReceived)
        Me.GroupBox5.Controls.Add(Me.ctlReceivedMessages)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 500)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(624, 108)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Received Messages"
        '
        'ctlSetupReceive
        '
        Me.ctlSetupReceive.Location = New System.Drawing.Point(528, 40)
        Me.ctlSetupReceive.Name = "ctlSetupReceive"
        Me.ctlSetupReceive.Size = New System.Drawing.Size(84, 24)
        Me.ctlSetupReceive.TabIndex = 3
        Me.ctlSetupReceive.Text = "Setup..."
        '
        'ctlClearReceived
        '
        Me.ctlClearReceived.Location = New System.Drawing.Point(528, 72)
        Me.ctlClearReceived.Name = "ctlClearReceived"
        Me.ctlClearReceived.Size = New System.Drawing.Size(84, 24)
        Me.ctlClearReceived.TabIndex = 1
        Me.ctlClearReceived.Text = "Clear"
        '
        'ctlReceivedMessages
        '
        Me.ctlReceivedMessages.Location = New System.Drawing.Point(88, 20)
        Me.ctlReceivedMessages.Name = "ctlReceivedMessages"
        Me.ctlReceivedMessages.Size = New System.Drawing.Size(432, 76)
        Me.ctlReceivedMessages.TabIndex = 0
        Me.ctlReceivedMessages.UseCompatibleStateImageBehavior = False
        Me.ctlReceivedMessages.View = System.Windows.Forms.View.Details
        '
        'ctlClearSent
        '
        Me.ctlClearSent.Location = New System.Drawing.Point(528, 76)
        Me.ctlClearSent.Name = "ctlClearSent"
        Me.ctlClearSent.Size = New System.Drawing.Size(84, 24)
        Me.ctlClearSent.TabIndex = 1
        Me.ctlClearSent.Text = "Clear"
        '
        'ctlSentMessages
        '
        Me.ctlSentMessages.Location = New System.Drawing.Point(88, 14)
        Me.ctlSentMessages.Name = "ctlSentMessages"
        Me.ctlSentMessages.Size = New System.Drawing.Size(432, 86)
        Me.ctlSentMessages.TabIndex = 0
        Me.ctlSentMessages.UseCompatibleStateImageBehavior = False
        Me.ctlSentMessages.View = System.Windows.Forms.View.Details
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ctlUrlNotReceived)
        Me.GroupBox3.Controls.Add(Me.ctlClearSent)
        Me.GroupBox3.Controls.Add(Me.ctlSentMessages)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 368)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(624, 124)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sent Messages"
        '
        'ctlUnicode
        '
        Me.ctlUnicode.Location = New System.Drawing.Point(88, 128)
        Me.ctlUnicode.Name = "ctlUnicode"
        Me.ctlUnicode.Size = New System.Drawing.Size(104, 16)
        Me.ctlUnicode.TabIndex = 8
        Me.ctlUnicode.Text = "Uni&code"
        '
        'ctlUrlRecipientFormat
        '
        Me.ctlUrlRecipientFormat.Location = New System.Drawing.Point(320, 24)
        Me.ctlUrlRecipientFormat.Name = "ctlUrlRecipientFormat"
        Me.ctlUrlRecipientFormat.Size = New System.Drawing.Size(128, 16)
        Me.ctlUrlRecipientFormat.TabIndex = 2
        Me.ctlUrlRecipientFormat.TabStop = True
        Me.ctlUrlRecipientFormat.Text = "Recipient number format"
        '
        'Label6
        '
        Me.Label6.Controls.Add(Me.ctlAdvancedProviderSettings)
        Me.Label6.Controls.Add(Me.ctlSaveProviderConfig)
        Me.Label6.Controls.Add(Me.ctlLoadProviderConfig)
        Me.Label6.Controls.Add(Me.ctlUrlSmppProviders)
        Me.Label6.Controls.Add(Me.Label9)
        Me.Label6.Controls.Add(Me.ctlDisconnect)
        Me.Label6.Controls.Add(Me.ctlConnect)
        Me.Label6.Controls.Add(Me.GroupBox1)
        Me.Label6.Controls.Add(Me.ctlSystemMode)
        Me.Label6.Controls.Add(Me.Label5)
        Me.Label6.Controls.Add(Me.ctlServerPort)
        Me.Label6.Controls.Add(Me.Label4)
        Me.Label6.Controls.Add(Me.ctlSystemPassword)
        Me.Label6.Controls.Add(Me.ctlSystemID)
        Me.Label6.Controls.Add(Me.ctlServer)
        Me.Label6.Controls.Add(Me.Label3)
        Me.Label6.Controls.Add(Me.Label2)
        Me.Label6.Controls.Add(Me.Label1)
        Me.Label6.Location = New System.Drawing.Point(12, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(624, 156)
        Me.Label6.TabIndex = 5
        Me.Label6.TabStop = False
        Me.Label6.Text = "Connection"
        '
        'ctlAdvancedProviderSettings
        '
        Me.ctlAdvancedProviderSettings.Location = New System.Drawing.Point(440, 76)
        Me.ctlAdvancedProviderSettings.Name = "ctlAdvancedProviderSettings"
        Me.ctlAdvancedProviderSettings.Size = New System.Drawing.Size(168, 23)
        Me.ctlAdvancedProviderSettings.TabIndex = 12
        Me.ctlAdvancedProviderSettings.Text = "Advanced Provider Settings..."
        '
        'ctlSaveProviderConfig
        '
        Me.ctlSaveProviderConfig.Location = New System.Drawing.Point(264, 76)
        Me.ctlSaveProviderConfig.Name = "ctlSaveProviderConfig"
        Me.ctlSaveProviderConfig.Size = New System.Drawing.Size(168, 23)
        Me.ctlSaveProviderConfig.TabIndex = 11
        Me.ctlSaveProviderConfig.Text = "Save Provider Config..."
        '
        'ctlLoadProviderConfig
        '
        Me.ctlLoadProviderConfig.Location = New System.Drawing.Point(88, 76)
        Me.ctlLoadProviderConfig.Name = "ctlLoadProviderConfig"
        Me.ctlLoadProviderConfig.Size = New System.Drawing.Size(168, 23)
        Me.ctlLoadProviderConfig.TabIndex = 10
        Me.ctlLoadProviderConfig.Text = "Load Provider Config..."
        '
        'ctlUrlSmppProviders
        '
        Me.ctlUrlSmppProviders.Location = New System.Drawing.Point(566, 124)
        Me.ctlUrlSmppProviders.Name = "ctlUrlSmppProviders"
        Me.ctlUrlSmppProviders.Size = New System.Drawing.Size(53, 18)
        Me.ctlUrlSmppProviders.TabIndex = 17
        Me.ctlUrlSmppProviders.TabStop = True
        Me.ctlUrlSmppProviders.Text = "click here"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(356, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(224, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "For a list of recommended SMPP providers,"
        '
        'ctlDisconnect
        '
        Me.ctlDisconnect.Location = New System.Drawing.Point(232, 120)
        Me.ctlDisconnect.Name = "ctlDisconnect"
        Me.ctlDisconnect.Size = New System.Drawing.Size(116, 23)
        Me.ctlDisconnect.TabIndex = 15
        Me.ctlDisconnect.Text = "Disconnect"
        '
        'ctlConnect
        '
        Me.ctlConnect.Location = New System.Drawing.Point(88, 120)
        Me.ctlConnect.Name = "ctlConnect"
        Me.ctlConnect.Size = New System.Drawing.Size(132, 23)
        Me.ctlConnect.TabIndex = 14
        Me.ctlConnect.Text = "Connect"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(4, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 4)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'ctlSystemMode
        '
        Me.ctlSystemMode.Location = New System.Drawing.Point(488, 48)
        Me.ctlSystemMode.Name = "ctlSystemMode"
        Me.ctlSystemMode.Size = New System.Drawing.Size(121, 21)
        Me.ctlSystemMode.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(416, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "System Mode:"
        '
        'ctlServerPort
        '
        Me.ctlServerPort.Location = New System.Drawing.Point(488, 24)
        Me.ctlServerPort.Name = "ctlServerPort"
        Me.ctlServerPort.Size = New System.Drawing.Size(120, 20)
        Me.ctlServerPort.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(428, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Server Port:"
        '
        'ctlSystemPassword
        '
        Me.ctlSystemPassword.Location = New System.Drawing.Point(268, 48)
        Me.ctlSystemPassword.Name = "ctlSystemPassword"
        Me.ctlSystemPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctlSystemPassword.Size = New System.Drawing.Size(100, 20)
        Me.ctlSystemPassword.TabIndex = 7
        '
        'ctlSystemID
        '
        Me.ctlSystemID.Location = New System.Drawing.Point(88, 48)
        Me.ctlSystemID.Name = "ctlSystemID"
        Me.ctlSystemID.Size = New System.Drawing.Size(104, 20)
        Me.ctlSystemID.TabIndex = 5
        '
        'ctlServer
        '
        Me.ctlServer.Location = New System.Drawing.Point(88, 24)
        Me.ctlServer.Name = "ctlServer"
        Me.ctlServer.Size = New System.Drawing.Size(280, 20)
        Me.ctlServer.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(208, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Password:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "System ID:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Server:"
        '
        'ctlView
        '
        Me.ctlView.Location = New System.Drawing.Point(532, 48)
        Me.ctlView.Name = "ctlView"
        Me.ctlView.Size = New System.Drawing.Size(80, 23)
        Me.ctlView.TabIndex = 4
        Me.ctlView.Text = "&View..."
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(20, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Lo&g file:"
        '
        'ctlLogFile
        '
        Me.ctlLogFile.Location = New System.Drawing.Point(88, 48)
        Me.ctlLogFile.Name = "ctlLogFile"
        Me.ctlLogFile.Size = New System.Drawing.Size(432, 20)
        Me.ctlLogFile.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ctlView)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.ctlLogFile)
        Me.GroupBox4.Controls.Add(Me.ctlResult)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 620)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(624, 80)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Result && Logging"
        '
        'ctlResult
        '
        Me.ctlResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlResult.Location = New System.Drawing.Point(88, 24)
        Me.ctlResult.Name = "ctlResult"
        Me.ctlResult.ReadOnly = True
        Me.ctlResult.Size = New System.Drawing.Size(432, 20)
        Me.ctlResult.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "&Result:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ctlUnicode)
        Me.GroupBox2.Controls.Add(Me.ctlUrlRecipientFormat)
        Me.GroupBox2.Controls.Add(Me.ctlWapPush)
        Me.GroupBox2.Controls.Add(Me.ctlSendOptions)
        Me.GroupBox2.Controls.Add(Me.ctlSend)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ctlMessage)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ctlMessageRecipient)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(624, 184)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Message"
        '
        'ctlWapPush
        '
        Me.ctlWapPush.Location = New System.Drawing.Point(528, 44)
        Me.ctlWapPush.Name = "ctlWapPush"
        Me.ctlWapPush.Size = New System.Drawing.Size(84, 24)
        Me.ctlWapPush.TabIndex = 5
        Me.ctlWapPush.Text = "&WAP Push..."
        '
        'ctlSendOptions
        '
        Me.ctlSendOptions.Location = New System.Drawing.Point(528, 148)
        Me.ctlSendOptions.Name = "ctlSendOptions"
        Me.ctlSendOptions.Size = New System.Drawing.Size(84, 24)
        Me.ctlSendOptions.TabIndex = 10
        Me.ctlSendOptions.Text = "&Options..."
        '
        'ctlSend
        '
        Me.ctlSend.Location = New System.Drawing.Point(88, 148)
        Me.ctlSend.Name = "ctlSend"
        Me.ctlSend.Size = New System.Drawing.Size(432, 24)
        Me.ctlSend.TabIndex = 9
        Me.ctlSend.Text = "S&end"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Message:"
        '
        'ctlMessage
        '
        Me.ctlMessage.Location = New System.Drawing.Point(88, 44)
        Me.ctlMessage.Multiline = True
        Me.ctlMessage.Name = "ctlMessage"
        Me.ctlMessage.Size = New System.Drawing.Size(432, 80)
        Me.ctlMessage.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Recipient:"
        '
        'ctlMessageRecipient
        '
        Me.ctlMessageRecipient.Location = New System.Drawing.Point(88, 20)
        Me.ctlMessageRecipient.Name = "ctlMessageRecipient"
        Me.ctlMessageRecipient.Size = New System.Drawing.Size(220, 20)
        Me.ctlMessageRecipient.TabIndex = 1
        '
        'Timer1
        '
        '
        'SmsSmppForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 715)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmsSmppForm"
        Me.Text = "SMPP - Send and Receive SMS Messages"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Label6.ResumeLayout(False)
        Me.Label6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctlUrlNotReceived As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlSetupReceive As System.Windows.Forms.Button
    Friend WithEvents ctlClearReceived As System.Windows.Forms.Button
    Friend WithEvents ctlReceivedMessages As System.Windows.Forms.ListView
    Friend WithEvents ctlClearSent As System.Windows.Forms.Button
    Friend WithEvents ctlSentMessages As System.Windows.Forms.ListView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlUnicode As System.Windows.Forms.CheckBox
    Friend WithEvents ctlUrlRecipientFormat As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlAdvancedProviderSettings As System.Windows.Forms.Button
    Friend WithEvents ctlSaveProviderConfig As System.Windows.Forms.Button
    Friend WithEvents ctlLoadProviderConfig As System.Windows.Forms.Button
    Friend WithEvents ctlUrlSmppProviders As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ctlDisconnect As System.Windows.Forms.Button
    Friend WithEvents ctlConnect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlSystemMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ctlServerPort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctlSystemPassword As System.Windows.Forms.TextBox
    Friend WithEvents ctlSystemID As System.Windows.Forms.TextBox
    Friend WithEvents ctlServer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctlView As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ctlLogFile As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlResult As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlWapPush As System.Windows.Forms.Button
    Friend WithEvents ctlSendOptions As System.Windows.Forms.Button
    Friend WithEvents ctlSend As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctlMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ctlMessageRecipient As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
End Namespace
