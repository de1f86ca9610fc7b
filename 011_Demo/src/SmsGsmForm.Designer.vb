Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsGsmForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ctlView = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ctlPincode = New System.Windows.Forms.Button
        Me.ctlDeviceSpeed = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ctlDevices = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ctlUnicode = New System.Windows.Forms.CheckBox
        Me.ctlReceiveOptions = New System.Windows.Forms.Button
        Me.ctlUrlRecipientFormat = New System.Windows.Forms.LinkLabel
        Me.ctlReceive = New System.Windows.Forms.Button
        Me.ctlWapPush = New System.Windows.Forms.Button
        Me.ctlReceivedMessages = New System.Windows.Forms.ListView
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ctlQuerySent = New System.Windows.Forms.Button
        Me.ctlResult = New System.Windows.Forms.TextBox
        Me.groupBox6 = New System.Windows.Forms.GroupBox
        Me.ctlSentMessages = New System.Windows.Forms.ListView
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ctlLogFile = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ctlSendOptions = New System.Windows.Forms.Button
        Me.ctlListGsmModems = New System.Windows.Forms.LinkLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ctlRecipient = New System.Windows.Forms.TextBox
        Me.ctlMessage = New System.Windows.Forms.TextBox
        Me.ctlSend = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.groupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctlView
        '
        Me.ctlView.Location = New System.Drawing.Point(442, 40)
        Me.ctlView.Name = "ctlView"
        Me.ctlView.Size = New System.Drawing.Size(75, 23)
        Me.ctlView.TabIndex = 4
        Me.ctlView.Text = "&View..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ctlPincode)
        Me.GroupBox1.Controls.Add(Me.ctlDeviceSpeed)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ctlDevices)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 80)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GSM Modem/Phone Connection Properties"
        '
        'ctlPincode
        '
        Me.ctlPincode.Location = New System.Drawing.Point(82, 48)
        Me.ctlPincode.Name = "ctlPincode"
        Me.ctlPincode.Size = New System.Drawing.Size(192, 24)
        Me.ctlPincode.TabIndex = 4
        Me.ctlPincode.Text = "&Enter Pincode..."
        '
        'ctlDeviceSpeed
        '
        Me.ctlDeviceSpeed.Location = New System.Drawing.Point(334, 24)
        Me.ctlDeviceSpeed.Name = "ctlDeviceSpeed"
        Me.ctlDeviceSpeed.Size = New System.Drawing.Size(180, 21)
        Me.ctlDeviceSpeed.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(290, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Speed:"
        '
        'ctlDevices
        '
        Me.ctlDevices.Location = New System.Drawing.Point(82, 24)
        Me.ctlDevices.Name = "ctlDevices"
        Me.ctlDevices.Size = New System.Drawing.Size(192, 21)
        Me.ctlDevices.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(18, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Device:"
        '
        'ctlUnicode
        '
        Me.ctlUnicode.Location = New System.Drawing.Point(82, 116)
        Me.ctlUnicode.Name = "ctlUnicode"
        Me.ctlUnicode.Size = New System.Drawing.Size(104, 16)
        Me.ctlUnicode.TabIndex = 15
        Me.ctlUnicode.Text = "Uni&code"
        '
        'ctlReceiveOptions
        '
        Me.ctlReceiveOptions.Location = New System.Drawing.Point(426, 112)
        Me.ctlReceiveOptions.Name = "ctlReceiveOptions"
        Me.ctlReceiveOptions.Size = New System.Drawing.Size(92, 24)
        Me.ctlReceiveOptions.TabIndex = 2
        Me.ctlReceiveOptions.Text = "O&ptions..."
        '
        'ctlUrlRecipientFormat
        '
        Me.ctlUrlRecipientFormat.Location = New System.Drawing.Point(246, 24)
        Me.ctlUrlRecipientFormat.Name = "ctlUrlRecipientFormat"
        Me.ctlUrlRecipientFormat.Size = New System.Drawing.Size(128, 16)
        Me.ctlUrlRecipientFormat.TabIndex = 2
        Me.ctlUrlRecipientFormat.TabStop = True
        Me.ctlUrlRecipientFormat.Text = "Recipient number format"
        '
        'ctlReceive
        '
        Me.ctlReceive.Location = New System.Drawing.Point(82, 112)
        Me.ctlReceive.Name = "ctlReceive"
        Me.ctlReceive.Size = New System.Drawing.Size(328, 24)
        Me.ctlReceive.TabIndex = 1
        Me.ctlReceive.Text = "Re&ceive"
        '
        'ctlWapPush
        '
        Me.ctlWapPush.Location = New System.Drawing.Point(422, 44)
        Me.ctlWapPush.Name = "ctlWapPush"
        Me.ctlWapPush.Size = New System.Drawing.Size(92, 24)
        Me.ctlWapPush.TabIndex = 5
        Me.ctlWapPush.Text = "&WAP Push..."
        '
        'ctlReceivedMessages
        '
        Me.ctlReceivedMessages.Location = New System.Drawing.Point(82, 20)
        Me.ctlReceivedMessages.Name = "ctlReceivedMessages"
        Me.ctlReceivedMessages.Size = New System.Drawing.Size(436, 88)
        Me.ctlReceivedMessages.TabIndex = 0
        Me.ctlReceivedMessages.UseCompatibleStateImageBehavior = False
        Me.ctlReceivedMessages.View = System.Windows.Forms.View.Details
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(14, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(387, 14)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "BradeNor recommends a Falcom SAMBA 75 GSM/GPRS modem. For details,"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(14, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(488, 28)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "This demo requires a GSM modem or GSM phone connected to your computer. A SIM car" & _
            "d is required in this GSM modem. The product works with almost all available GSM" & _
            " modems."
        '
        'ctlQuerySent
        '
        Me.ctlQuerySent.Location = New System.Drawing.Point(422, 16)
        Me.ctlQuerySent.Name = "ctlQuerySent"
        Me.ctlQuerySent.Size = New System.Drawing.Size(92, 24)
        Me.ctlQuerySent.TabIndex = 1
        Me.ctlQuerySent.Text = "&Query Status"
        '
        'ctlResult
        '
        Me.ctlResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlResult.Location = New System.Drawing.Point(82, 16)
        Me.ctlResult.Name = "ctlResult"
        Me.ctlResult.ReadOnly = True
        Me.ctlResult.Size = New System.Drawing.Size(436, 20)
        Me.ctlResult.TabIndex = 1
        '
        'groupBox6
        '
        Me.groupBox6.Controls.Add(Me.ctlQuerySent)
        Me.groupBox6.Controls.Add(Me.ctlSentMessages)
        Me.groupBox6.Location = New System.Drawing.Point(10, 325)
        Me.groupBox6.Name = "groupBox6"
        Me.groupBox6.Size = New System.Drawing.Size(528, 104)
        Me.groupBox6.TabIndex = 16
        Me.groupBox6.TabStop = False
        Me.groupBox6.Text = "Sent Messages"
        '
        'ctlSentMessages
        '
        Me.ctlSentMessages.Location = New System.Drawing.Point(82, 14)
        Me.ctlSentMessages.Name = "ctlSentMessages"
        Me.ctlSentMessages.Size = New System.Drawing.Size(328, 78)
        Me.ctlSentMessages.TabIndex = 0
        Me.ctlSentMessages.UseCompatibleStateImageBehavior = False
        Me.ctlSentMessages.View = System.Windows.Forms.View.Details
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ctlView)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.ctlResult)
        Me.GroupBox5.Controls.Add(Me.ctlLogFile)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 593)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(528, 68)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Result && Logging"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(14, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Lo&g file:"
        '
        'ctlLogFile
        '
        Me.ctlLogFile.Location = New System.Drawing.Point(82, 40)
        Me.ctlLogFile.Name = "ctlLogFile"
        Me.ctlLogFile.Size = New System.Drawing.Size(356, 20)
        Me.ctlLogFile.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Res&ult:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ctlReceiveOptions)
        Me.GroupBox3.Controls.Add(Me.ctlReceive)
        Me.GroupBox3.Controls.Add(Me.ctlReceivedMessages)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 433)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(528, 156)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Receive Message"
        '
        'ctlSendOptions
        '
        Me.ctlSendOptions.Location = New System.Drawing.Point(422, 148)
        Me.ctlSendOptions.Name = "ctlSendOptions"
        Me.ctlSendOptions.Size = New System.Drawing.Size(92, 24)
        Me.ctlSendOptions.TabIndex = 9
        Me.ctlSendOptions.Text = "&Options..."
        '
        'ctlListGsmModems
        '
        Me.ctlListGsmModems.Location = New System.Drawing.Point(404, 37)
        Me.ctlListGsmModems.Name = "ctlListGsmModems"
        Me.ctlListGsmModems.Size = New System.Drawing.Size(55, 12)
        Me.ctlListGsmModems.TabIndex = 14
        Me.ctlListGsmModems.TabStop = True
        Me.ctlListGsmModems.Text = "click here"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ctlUnicode)
        Me.GroupBox2.Controls.Add(Me.ctlUrlRecipientFormat)
        Me.GroupBox2.Controls.Add(Me.ctlWapPush)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.ctlSendOptions)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ctlRecipient)
        Me.GroupBox2.Controls.Add(Me.ctlMessage)
        Me.GroupBox2.Controls.Add(Me.ctlSend)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 141)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(528, 180)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Send Message"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(6, 136)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(520, 4)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "&Message:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(18, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "&Recipient:"
        '
        'ctlRecipient
        '
        Me.ctlRecipient.Location = New System.Drawing.Point(82, 20)
        Me.ctlRecipient.Name = "ctlRecipient"
        Me.ctlRecipient.Size = New System.Drawing.Size(152, 20)
        Me.ctlRecipient.TabIndex = 1
        Me.ctlRecipient.Text = "<Recipient>"
        '
        'ctlMessage
        '
        Me.ctlMessage.Location = New System.Drawing.Point(82, 44)
        Me.ctlMessage.Multiline = True
        Me.ctlMessage.Name = "ctlMessage"
        Me.ctlMessage.Size = New System.Drawing.Size(328, 72)
        Me.ctlMessage.TabIndex = 4
        Me.ctlMessage.Text = "<Message>"
        '
        'ctlSend
        '
        Me.ctlSend.Location = New System.Drawing.Point(82, 148)
        Me.ctlSend.Name = "ctlSend"
        Me.ctlSend.Size = New System.Drawing.Size(328, 24)
        Me.ctlSend.TabIndex = 8
        Me.ctlSend.Text = "S&end"
        '
        'SmsGsmForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 672)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.groupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ctlListGsmModems)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmsGsmForm"
        Me.Text = "GSM Modem / Phone"
        Me.GroupBox1.ResumeLayout(False)
        Me.groupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctlView As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlPincode As System.Windows.Forms.Button
    Friend WithEvents ctlDeviceSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ctlDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctlUnicode As System.Windows.Forms.CheckBox
    Friend WithEvents ctlReceiveOptions As System.Windows.Forms.Button
    Friend WithEvents ctlUrlRecipientFormat As System.Windows.Forms.LinkLabel
    Friend WithEvents ctlReceive As System.Windows.Forms.Button
    Friend WithEvents ctlWapPush As System.Windows.Forms.Button
    Friend WithEvents ctlReceivedMessages As System.Windows.Forms.ListView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ctlQuerySent As System.Windows.Forms.Button
    Friend WithEvents ctlResult As System.Windows.Forms.TextBox
    Friend WithEvents groupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlSentMessages As System.Windows.Forms.ListView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctlLogFile As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlSendOptions As System.Windows.Forms.Button
    Friend WithEvents ctlListGsmModems As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctlRecipient As System.Windows.Forms.TextBox
    Friend WithEvents ctlMessage As System.Windows.Forms.TextBox
    Friend WithEvents ctlSend As System.Windows.Forms.Button

End Class
End Namespace
