Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsHttpForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.ctlSend = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ctlView = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.ctlLogFile = New System.Windows.Forms.TextBox
        Me.ctlLastResponse = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ctlResult = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ctlMessage = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ctlMessageType = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ctlSender = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ctlRecipient = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ctlErrorResponse = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ctlSaveConfig = New System.Windows.Forms.Button
        Me.ctlLoadConfig = New System.Windows.Forms.Button
        Me.ctlSuccessResponse = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ctlURLUnicode = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ctlURLText = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ctlHostPort = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ctlHost = New System.Windows.Forms.TextBox
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctlSend
        '
        Me.ctlSend.Location = New System.Drawing.Point(148, 144)
        Me.ctlSend.Name = "ctlSend"
        Me.ctlSend.Size = New System.Drawing.Size(468, 23)
        Me.ctlSend.TabIndex = 8
        Me.ctlSend.Text = "Send Message"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ctlView)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.ctlLogFile)
        Me.GroupBox3.Controls.Add(Me.ctlLastResponse)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.ctlResult)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 372)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(624, 104)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Result && Logging"
        '
        'ctlView
        '
        Me.ctlView.Location = New System.Drawing.Point(540, 72)
        Me.ctlView.Name = "ctlView"
        Me.ctlView.Size = New System.Drawing.Size(75, 23)
        Me.ctlView.TabIndex = 14
        Me.ctlView.Text = "&View..."
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(20, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Lo&g file:"
        '
        'ctlLogFile
        '
        Me.ctlLogFile.Location = New System.Drawing.Point(148, 72)
        Me.ctlLogFile.Name = "ctlLogFile"
        Me.ctlLogFile.Size = New System.Drawing.Size(380, 20)
        Me.ctlLogFile.TabIndex = 13
        '
        'ctlLastResponse
        '
        Me.ctlLastResponse.Location = New System.Drawing.Point(148, 48)
        Me.ctlLastResponse.Name = "ctlLastResponse"
        Me.ctlLastResponse.ReadOnly = True
        Me.ctlLastResponse.Size = New System.Drawing.Size(468, 20)
        Me.ctlLastResponse.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(20, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "&Last Response:"
        '
        'ctlResult
        '
        Me.ctlResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlResult.Location = New System.Drawing.Point(148, 24)
        Me.ctlResult.Name = "ctlResult"
        Me.ctlResult.ReadOnly = True
        Me.ctlResult.Size = New System.Drawing.Size(468, 20)
        Me.ctlResult.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "&Result:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ctlSend)
        Me.GroupBox2.Controls.Add(Me.ctlMessage)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.ctlMessageType)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ctlSender)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ctlRecipient)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 192)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(624, 176)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Message"
        '
        'ctlMessage
        '
        Me.ctlMessage.Location = New System.Drawing.Point(148, 96)
        Me.ctlMessage.Multiline = True
        Me.ctlMessage.Name = "ctlMessage"
        Me.ctlMessage.Size = New System.Drawing.Size(468, 40)
        Me.ctlMessage.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "&Message:"
        '
        'ctlMessageType
        '
        Me.ctlMessageType.Location = New System.Drawing.Point(148, 68)
        Me.ctlMessageType.Name = "ctlMessageType"
        Me.ctlMessageType.Size = New System.Drawing.Size(148, 21)
        Me.ctlMessageType.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Message T&ype:"
        '
        'ctlSender
        '
        Me.ctlSender.Location = New System.Drawing.Point(148, 44)
        Me.ctlSender.Name = "ctlSender"
        Me.ctlSender.Size = New System.Drawing.Size(280, 20)
        Me.ctlSender.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "S&ender:"
        '
        'ctlRecipient
        '
        Me.ctlRecipient.Location = New System.Drawing.Point(148, 20)
        Me.ctlRecipient.Name = "ctlRecipient"
        Me.ctlRecipient.Size = New System.Drawing.Size(280, 20)
        Me.ctlRecipient.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "&Recipient:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Hostname:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ctlErrorResponse)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.ctlSaveConfig)
        Me.GroupBox1.Controls.Add(Me.ctlLoadConfig)
        Me.GroupBox1.Controls.Add(Me.ctlSuccessResponse)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ctlURLUnicode)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ctlURLText)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ctlHostPort)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ctlHost)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(624, 176)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection"
        '
        'ctlErrorResponse
        '
        Me.ctlErrorResponse.Location = New System.Drawing.Point(148, 116)
        Me.ctlErrorResponse.Name = "ctlErrorResponse"
        Me.ctlErrorResponse.Size = New System.Drawing.Size(468, 20)
        Me.ctlErrorResponse.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(20, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "&Error response:"
        '
        'ctlSaveConfig
        '
        Me.ctlSaveConfig.Location = New System.Drawing.Point(392, 144)
        Me.ctlSaveConfig.Name = "ctlSaveConfig"
        Me.ctlSaveConfig.Size = New System.Drawing.Size(224, 23)
        Me.ctlSaveConfig.TabIndex = 11
        Me.ctlSaveConfig.Text = "Save HTTP Provider Configuration..."
        '
        'ctlLoadConfig
        '
        Me.ctlLoadConfig.Location = New System.Drawing.Point(148, 144)
        Me.ctlLoadConfig.Name = "ctlLoadConfig"
        Me.ctlLoadConfig.Size = New System.Drawing.Size(224, 23)
        Me.ctlLoadConfig.TabIndex = 10
        Me.ctlLoadConfig.Text = "Load HTTP Provider Configuration..."
        '
        'ctlSuccessResponse
        '
        Me.ctlSuccessResponse.Location = New System.Drawing.Point(148, 92)
        Me.ctlSuccessResponse.Name = "ctlSuccessResponse"
        Me.ctlSuccessResponse.Size = New System.Drawing.Size(468, 20)
        Me.ctlSuccessResponse.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "&Success response:"
        '
        'ctlURLUnicode
        '
        Me.ctlURLUnicode.Location = New System.Drawing.Point(148, 68)
        Me.ctlURLUnicode.Name = "ctlURLUnicode"
        Me.ctlURLUnicode.Size = New System.Drawing.Size(468, 20)
        Me.ctlURLUnicode.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 14)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "URL Template (&Unicode):"
        '
        'ctlURLText
        '
        Me.ctlURLText.Location = New System.Drawing.Point(148, 44)
        Me.ctlURLText.Name = "ctlURLText"
        Me.ctlURLText.Size = New System.Drawing.Size(468, 20)
        Me.ctlURLText.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "URL Template (&Text):"
        '
        'ctlHostPort
        '
        Me.ctlHostPort.Location = New System.Drawing.Point(444, 20)
        Me.ctlHostPort.Name = "ctlHostPort"
        Me.ctlHostPort.Size = New System.Drawing.Size(64, 20)
        Me.ctlHostPort.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(432, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = ":"
        '
        'ctlHost
        '
        Me.ctlHost.Location = New System.Drawing.Point(148, 20)
        Me.ctlHost.Name = "ctlHost"
        Me.ctlHost.Size = New System.Drawing.Size(280, 20)
        Me.ctlHost.TabIndex = 1
        '
        'SmsHttpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 483)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmsHttpForm"
        Me.Text = "HTTP Provider"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctlSend As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlView As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ctlLogFile As System.Windows.Forms.TextBox
    Friend WithEvents ctlLastResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ctlResult As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ctlMessageType As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctlSender As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ctlRecipient As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlErrorResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ctlSaveConfig As System.Windows.Forms.Button
    Friend WithEvents ctlLoadConfig As System.Windows.Forms.Button
    Friend WithEvents ctlSuccessResponse As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ctlURLUnicode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctlURLText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctlHostPort As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ctlHost As System.Windows.Forms.TextBox
End Class
End Namespace
