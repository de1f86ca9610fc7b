Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MmsMm1Form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label17 = New System.Windows.Forms.Label
        Me.ctlSaveCfg = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ctlView = New System.Windows.Forms.Button
        Me.ctlLogFile = New System.Windows.Forms.TextBox
        Me.ctlResponse = New System.Windows.Forms.TextBox
        Me.ctlResult = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.ctlSend = New System.Windows.Forms.Button
        Me.ctlLoadCfg = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ctlAttachment = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ctlBrowse = New System.Windows.Forms.Button
        Me.ctlBody = New System.Windows.Forms.TextBox
        Me.ctlSubject = New System.Windows.Forms.TextBox
        Me.ctlSender = New System.Windows.Forms.TextBox
        Me.ctlRecipient = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LinkProviders = New System.Windows.Forms.LinkLabel
        Me.ctlServerAddress = New System.Windows.Forms.TextBox
        Me.ctlServerPassword = New System.Windows.Forms.TextBox
        Me.ctlServerLogin = New System.Windows.Forms.TextBox
        Me.ctlServerGateway = New System.Windows.Forms.TextBox
        Me.ctlServerAPN = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ctlDevices = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ctlPincode = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(73, 100)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(307, 16)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "For a list of settings of MMS providers all over the world click"
        '
        'ctlSaveCfg
        '
        Me.ctlSaveCfg.Location = New System.Drawing.Point(324, 74)
        Me.ctlSaveCfg.Name = "ctlSaveCfg"
        Me.ctlSaveCfg.Size = New System.Drawing.Size(224, 22)
        Me.ctlSaveCfg.TabIndex = 11
        Me.ctlSaveCfg.Text = "&Save MM1 Configuration..."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ctlView)
        Me.GroupBox4.Controls.Add(Me.ctlLogFile)
        Me.GroupBox4.Controls.Add(Me.ctlResponse)
        Me.GroupBox4.Controls.Add(Me.ctlResult)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 428)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(560, 104)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Result && Logging"
        '
        'ctlView
        '
        Me.ctlView.Location = New System.Drawing.Point(472, 72)
        Me.ctlView.Name = "ctlView"
        Me.ctlView.Size = New System.Drawing.Size(76, 22)
        Me.ctlView.TabIndex = 6
        Me.ctlView.Text = "&View..."
        '
        'ctlLogFile
        '
        Me.ctlLogFile.Location = New System.Drawing.Point(76, 72)
        Me.ctlLogFile.Name = "ctlLogFile"
        Me.ctlLogFile.Size = New System.Drawing.Size(392, 20)
        Me.ctlLogFile.TabIndex = 5
        '
        'ctlResponse
        '
        Me.ctlResponse.Location = New System.Drawing.Point(76, 48)
        Me.ctlResponse.Name = "ctlResponse"
        Me.ctlResponse.ReadOnly = True
        Me.ctlResponse.Size = New System.Drawing.Size(472, 20)
        Me.ctlResponse.TabIndex = 3
        Me.ctlResponse.Text = "N/A"
        '
        'ctlResult
        '
        Me.ctlResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlResult.Location = New System.Drawing.Point(76, 24)
        Me.ctlResult.Name = "ctlResult"
        Me.ctlResult.ReadOnly = True
        Me.ctlResult.Size = New System.Drawing.Size(472, 20)
        Me.ctlResult.TabIndex = 1
        Me.ctlResult.Text = "N/A"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 23)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "&Logfile:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Response:"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Result:"
        '
        'ctlSend
        '
        Me.ctlSend.Location = New System.Drawing.Point(76, 163)
        Me.ctlSend.Name = "ctlSend"
        Me.ctlSend.Size = New System.Drawing.Size(472, 22)
        Me.ctlSend.TabIndex = 11
        Me.ctlSend.Text = "&Send Message"
        '
        'ctlLoadCfg
        '
        Me.ctlLoadCfg.Location = New System.Drawing.Point(76, 74)
        Me.ctlLoadCfg.Name = "ctlLoadCfg"
        Me.ctlLoadCfg.Size = New System.Drawing.Size(204, 22)
        Me.ctlLoadCfg.TabIndex = 10
        Me.ctlLoadCfg.Text = "&Load MM1Configuration..."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Device:"
        '
        'ctlAttachment
        '
        Me.ctlAttachment.Location = New System.Drawing.Point(76, 136)
        Me.ctlAttachment.Name = "ctlAttachment"
        Me.ctlAttachment.Size = New System.Drawing.Size(400, 20)
        Me.ctlAttachment.TabIndex = 9
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ctlSend)
        Me.GroupBox3.Controls.Add(Me.ctlBrowse)
        Me.GroupBox3.Controls.Add(Me.ctlAttachment)
        Me.GroupBox3.Controls.Add(Me.ctlBody)
        Me.GroupBox3.Controls.Add(Me.ctlSubject)
        Me.GroupBox3.Controls.Add(Me.ctlSender)
        Me.GroupBox3.Controls.Add(Me.ctlRecipient)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 232)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(560, 192)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "MMS Message"
        '
        'ctlBrowse
        '
        Me.ctlBrowse.Location = New System.Drawing.Point(484, 136)
        Me.ctlBrowse.Name = "ctlBrowse"
        Me.ctlBrowse.Size = New System.Drawing.Size(64, 22)
        Me.ctlBrowse.TabIndex = 10
        Me.ctlBrowse.Text = "&Browse..."
        '
        'ctlBody
        '
        Me.ctlBody.Location = New System.Drawing.Point(76, 72)
        Me.ctlBody.Multiline = True
        Me.ctlBody.Name = "ctlBody"
        Me.ctlBody.Size = New System.Drawing.Size(472, 60)
        Me.ctlBody.TabIndex = 7
        Me.ctlBody.Text = "Hello World !!!"
        '
        'ctlSubject
        '
        Me.ctlSubject.Location = New System.Drawing.Point(76, 48)
        Me.ctlSubject.Name = "ctlSubject"
        Me.ctlSubject.Size = New System.Drawing.Size(472, 20)
        Me.ctlSubject.TabIndex = 5
        Me.ctlSubject.Text = "MMS Message"
        '
        'ctlSender
        '
        Me.ctlSender.Location = New System.Drawing.Point(324, 24)
        Me.ctlSender.Name = "ctlSender"
        Me.ctlSender.Size = New System.Drawing.Size(224, 20)
        Me.ctlSender.TabIndex = 3
        '
        'ctlRecipient
        '
        Me.ctlRecipient.Location = New System.Drawing.Point(76, 24)
        Me.ctlRecipient.Name = "ctlRecipient"
        Me.ctlRecipient.Size = New System.Drawing.Size(208, 20)
        Me.ctlRecipient.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(292, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 16)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Fro&m:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 140)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "&Attachment:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Bod&y:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "S&ubject:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "&To:"
        '
        'LinkProviders
        '
        Me.LinkProviders.Location = New System.Drawing.Point(368, 100)
        Me.LinkProviders.Name = "LinkProviders"
        Me.LinkProviders.Size = New System.Drawing.Size(32, 16)
        Me.LinkProviders.TabIndex = 13
        Me.LinkProviders.TabStop = True
        Me.LinkProviders.Text = "here."
        '
        'ctlServerAddress
        '
        Me.ctlServerAddress.Location = New System.Drawing.Point(324, 48)
        Me.ctlServerAddress.Name = "ctlServerAddress"
        Me.ctlServerAddress.Size = New System.Drawing.Size(224, 20)
        Me.ctlServerAddress.TabIndex = 9
        '
        'ctlServerPassword
        '
        Me.ctlServerPassword.Location = New System.Drawing.Point(464, 24)
        Me.ctlServerPassword.Name = "ctlServerPassword"
        Me.ctlServerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctlServerPassword.Size = New System.Drawing.Size(84, 20)
        Me.ctlServerPassword.TabIndex = 5
        '
        'ctlServerLogin
        '
        Me.ctlServerLogin.Location = New System.Drawing.Point(324, 24)
        Me.ctlServerLogin.Name = "ctlServerLogin"
        Me.ctlServerLogin.Size = New System.Drawing.Size(84, 20)
        Me.ctlServerLogin.TabIndex = 3
        '
        'ctlServerGateway
        '
        Me.ctlServerGateway.Location = New System.Drawing.Point(76, 48)
        Me.ctlServerGateway.Name = "ctlServerGateway"
        Me.ctlServerGateway.Size = New System.Drawing.Size(204, 20)
        Me.ctlServerGateway.TabIndex = 7
        '
        'ctlServerAPN
        '
        Me.ctlServerAPN.Location = New System.Drawing.Point(76, 24)
        Me.ctlServerAPN.Name = "ctlServerAPN"
        Me.ctlServerAPN.Size = New System.Drawing.Size(204, 20)
        Me.ctlServerAPN.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(284, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 23)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "S&erver:"
        '
        'ctlDevices
        '
        Me.ctlDevices.Location = New System.Drawing.Point(76, 24)
        Me.ctlDevices.Name = "ctlDevices"
        Me.ctlDevices.Size = New System.Drawing.Size(340, 21)
        Me.ctlDevices.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "&Gateway:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(76, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(473, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "NOTE: Only Windows Telephony devices are supported. To add a device, go to the Wi" & _
            "ndows"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(112, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(424, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Control Panel, and select 'Phone and Modem options'"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkProviders)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.ctlSaveCfg)
        Me.GroupBox2.Controls.Add(Me.ctlLoadCfg)
        Me.GroupBox2.Controls.Add(Me.ctlServerAddress)
        Me.GroupBox2.Controls.Add(Me.ctlServerPassword)
        Me.GroupBox2.Controls.Add(Me.ctlServerLogin)
        Me.GroupBox2.Controls.Add(Me.ctlServerGateway)
        Me.GroupBox2.Controls.Add(Me.ctlServerAPN)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 124)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MMS Server Settings"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(412, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 23)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "&Password:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(284, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "L&ogin:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "&APN:"
        '
        'ctlPincode
        '
        Me.ctlPincode.Location = New System.Drawing.Point(424, 24)
        Me.ctlPincode.Name = "ctlPincode"
        Me.ctlPincode.Size = New System.Drawing.Size(124, 22)
        Me.ctlPincode.TabIndex = 6
        Me.ctlPincode.Text = "&Enter Pincode..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ctlPincode)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ctlDevices)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 88)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GSM/GPRS Modem"
        '
        'MmsMm1Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 539)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MmsMm1Form"
        Me.Text = "MMS via MM1"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ctlSaveCfg As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlView As System.Windows.Forms.Button
    Friend WithEvents ctlLogFile As System.Windows.Forms.TextBox
    Friend WithEvents ctlResponse As System.Windows.Forms.TextBox
    Friend WithEvents ctlResult As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ctlSend As System.Windows.Forms.Button
    Friend WithEvents ctlLoadCfg As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctlAttachment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlBrowse As System.Windows.Forms.Button
    Friend WithEvents ctlBody As System.Windows.Forms.TextBox
    Friend WithEvents ctlSubject As System.Windows.Forms.TextBox
    Friend WithEvents ctlSender As System.Windows.Forms.TextBox
    Friend WithEvents ctlRecipient As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkProviders As System.Windows.Forms.LinkLabel
    Friend WithEvents ctlServerAddress As System.Windows.Forms.TextBox
    Friend WithEvents ctlServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents ctlServerLogin As System.Windows.Forms.TextBox
    Friend WithEvents ctlServerGateway As System.Windows.Forms.TextBox
    Friend WithEvents ctlServerAPN As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctlDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctlPincode As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
End Namespace
