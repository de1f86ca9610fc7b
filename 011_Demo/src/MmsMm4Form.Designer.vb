Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MmsMm4Form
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
        Me.label6 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ctlSend = New System.Windows.Forms.Button
        Me.ctlBrowse = New System.Windows.Forms.Button
        Me.ctlAttachment = New System.Windows.Forms.TextBox
        Me.ctlBody = New System.Windows.Forms.TextBox
        Me.ctlSubject = New System.Windows.Forms.TextBox
        Me.ctlSender = New System.Windows.Forms.TextBox
        Me.ctlRecipient = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ctlDomain = New System.Windows.Forms.TextBox
        Me.ctlPort = New System.Windows.Forms.TextBox
        Me.ctlView = New System.Windows.Forms.Button
        Me.label4 = New System.Windows.Forms.Label
        Me.ctlLogFile = New System.Windows.Forms.TextBox
        Me.ctlResponse = New System.Windows.Forms.TextBox
        Me.ctlPassword = New System.Windows.Forms.TextBox
        Me.ctlAccount = New System.Windows.Forms.TextBox
        Me.ctlHost = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ctlSaveCfg = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ctlAuthentication = New System.Windows.Forms.CheckBox
        Me.ctlLoadCfg = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.ctlResult = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(264, 52)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(64, 16)
        Me.label6.TabIndex = 6
        Me.label6.Text = "(optional)"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(12, 52)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(48, 16)
        Me.label5.TabIndex = 4
        Me.label5.Text = "&Domain:"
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
        Me.GroupBox3.Location = New System.Drawing.Point(12, 196)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(552, 200)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "MMS Message"
        '
        'ctlSend
        '
        Me.ctlSend.Location = New System.Drawing.Point(76, 167)
        Me.ctlSend.Name = "ctlSend"
        Me.ctlSend.Size = New System.Drawing.Size(464, 22)
        Me.ctlSend.TabIndex = 11
        Me.ctlSend.Text = "&Send Message"
        '
        'ctlBrowse
        '
        Me.ctlBrowse.Location = New System.Drawing.Point(476, 136)
        Me.ctlBrowse.Name = "ctlBrowse"
        Me.ctlBrowse.Size = New System.Drawing.Size(64, 22)
        Me.ctlBrowse.TabIndex = 10
        Me.ctlBrowse.Text = "&Browse..."
        '
        'ctlAttachment
        '
        Me.ctlAttachment.Location = New System.Drawing.Point(76, 136)
        Me.ctlAttachment.Name = "ctlAttachment"
        Me.ctlAttachment.Size = New System.Drawing.Size(392, 20)
        Me.ctlAttachment.TabIndex = 9
        '
        'ctlBody
        '
        Me.ctlBody.Location = New System.Drawing.Point(76, 72)
        Me.ctlBody.Multiline = True
        Me.ctlBody.Name = "ctlBody"
        Me.ctlBody.Size = New System.Drawing.Size(464, 60)
        Me.ctlBody.TabIndex = 7
        Me.ctlBody.Text = "Hello World !!!"
        '
        'ctlSubject
        '
        Me.ctlSubject.Location = New System.Drawing.Point(76, 48)
        Me.ctlSubject.Name = "ctlSubject"
        Me.ctlSubject.Size = New System.Drawing.Size(464, 20)
        Me.ctlSubject.TabIndex = 5
        Me.ctlSubject.Text = "MMS Message"
        '
        'ctlSender
        '
        Me.ctlSender.Location = New System.Drawing.Point(316, 24)
        Me.ctlSender.Name = "ctlSender"
        Me.ctlSender.Size = New System.Drawing.Size(224, 20)
        Me.ctlSender.TabIndex = 3
        '
        'ctlRecipient
        '
        Me.ctlRecipient.Location = New System.Drawing.Point(76, 24)
        Me.ctlRecipient.Name = "ctlRecipient"
        Me.ctlRecipient.Size = New System.Drawing.Size(200, 20)
        Me.ctlRecipient.TabIndex = 1
        Me.ctlRecipient.Text = "+15550100000"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(284, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 16)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "From:"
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
        'ctlDomain
        '
        Me.ctlDomain.Location = New System.Drawing.Point(76, 48)
        Me.ctlDomain.Name = "ctlDomain"
        Me.ctlDomain.Size = New System.Drawing.Size(184, 20)
        Me.ctlDomain.TabIndex = 5
        '
        'ctlPort
        '
        Me.ctlPort.Location = New System.Drawing.Point(460, 24)
        Me.ctlPort.Name = "ctlPort"
        Me.ctlPort.Size = New System.Drawing.Size(80, 20)
        Me.ctlPort.TabIndex = 3
        Me.ctlPort.Text = "25"
        '
        'ctlView
        '
        Me.ctlView.Location = New System.Drawing.Point(472, 72)
        Me.ctlView.Name = "ctlView"
        Me.ctlView.Size = New System.Drawing.Size(68, 22)
        Me.ctlView.TabIndex = 6
        Me.ctlView.Text = "&View..."
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(432, 27)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(48, 16)
        Me.label4.TabIndex = 2
        Me.label4.Text = "P&ort:"
        '
        'ctlLogFile
        '
        Me.ctlLogFile.Location = New System.Drawing.Point(72, 72)
        Me.ctlLogFile.Name = "ctlLogFile"
        Me.ctlLogFile.Size = New System.Drawing.Size(392, 20)
        Me.ctlLogFile.TabIndex = 5
        '
        'ctlResponse
        '
        Me.ctlResponse.Location = New System.Drawing.Point(72, 48)
        Me.ctlResponse.Name = "ctlResponse"
        Me.ctlResponse.ReadOnly = True
        Me.ctlResponse.Size = New System.Drawing.Size(468, 20)
        Me.ctlResponse.TabIndex = 3
        Me.ctlResponse.Text = "N/A"
        '
        'ctlPassword
        '
        Me.ctlPassword.Location = New System.Drawing.Point(148, 116)
        Me.ctlPassword.Name = "ctlPassword"
        Me.ctlPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctlPassword.Size = New System.Drawing.Size(264, 20)
        Me.ctlPassword.TabIndex = 11
        '
        'ctlAccount
        '
        Me.ctlAccount.Location = New System.Drawing.Point(148, 92)
        Me.ctlAccount.Name = "ctlAccount"
        Me.ctlAccount.Size = New System.Drawing.Size(264, 20)
        Me.ctlAccount.TabIndex = 9
        '
        'ctlHost
        '
        Me.ctlHost.Location = New System.Drawing.Point(76, 24)
        Me.ctlHost.Name = "ctlHost"
        Me.ctlHost.Size = New System.Drawing.Size(336, 20)
        Me.ctlHost.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Host:"
        '
        'ctlSaveCfg
        '
        Me.ctlSaveCfg.Location = New System.Drawing.Point(316, 143)
        Me.ctlSaveCfg.Name = "ctlSaveCfg"
        Me.ctlSaveCfg.Size = New System.Drawing.Size(224, 22)
        Me.ctlSaveCfg.TabIndex = 13
        Me.ctlSaveCfg.Text = "&Save MM4 Configuration..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(92, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "A&ccount:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.label6)
        Me.GroupBox2.Controls.Add(Me.label5)
        Me.GroupBox2.Controls.Add(Me.ctlDomain)
        Me.GroupBox2.Controls.Add(Me.ctlPort)
        Me.GroupBox2.Controls.Add(Me.label4)
        Me.GroupBox2.Controls.Add(Me.ctlPassword)
        Me.GroupBox2.Controls.Add(Me.ctlAccount)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ctlAuthentication)
        Me.GroupBox2.Controls.Add(Me.ctlHost)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ctlSaveCfg)
        Me.GroupBox2.Controls.Add(Me.ctlLoadCfg)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(552, 176)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MMS Server Settings"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(92, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "&Password:"
        '
        'ctlAuthentication
        '
        Me.ctlAuthentication.Location = New System.Drawing.Point(76, 72)
        Me.ctlAuthentication.Name = "ctlAuthentication"
        Me.ctlAuthentication.Size = New System.Drawing.Size(136, 16)
        Me.ctlAuthentication.TabIndex = 7
        Me.ctlAuthentication.Text = "Use &Authentication"
        '
        'ctlLoadCfg
        '
        Me.ctlLoadCfg.Location = New System.Drawing.Point(76, 143)
        Me.ctlLoadCfg.Name = "ctlLoadCfg"
        Me.ctlLoadCfg.Size = New System.Drawing.Size(200, 22)
        Me.ctlLoadCfg.TabIndex = 12
        Me.ctlLoadCfg.Text = "&Load MM4 Configuration..."
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 23)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "&Logfile:"
        '
        'ctlResult
        '
        Me.ctlResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlResult.Location = New System.Drawing.Point(72, 24)
        Me.ctlResult.Name = "ctlResult"
        Me.ctlResult.ReadOnly = True
        Me.ctlResult.Size = New System.Drawing.Size(468, 20)
        Me.ctlResult.TabIndex = 1
        Me.ctlResult.Text = "N/A"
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
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Result:"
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
        Me.GroupBox4.Location = New System.Drawing.Point(12, 404)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(552, 104)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Result && Logging"
        '
        'MmsMm4Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 519)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MmsMm4Form"
        Me.Text = "MMS via MM4"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlSend As System.Windows.Forms.Button
    Friend WithEvents ctlBrowse As System.Windows.Forms.Button
    Friend WithEvents ctlAttachment As System.Windows.Forms.TextBox
    Friend WithEvents ctlBody As System.Windows.Forms.TextBox
    Friend WithEvents ctlSubject As System.Windows.Forms.TextBox
    Friend WithEvents ctlSender As System.Windows.Forms.TextBox
    Friend WithEvents ctlRecipient As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ctlDomain As System.Windows.Forms.TextBox
    Friend WithEvents ctlPort As System.Windows.Forms.TextBox
    Friend WithEvents ctlView As System.Windows.Forms.Button
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents ctlLogFile As System.Windows.Forms.TextBox
    Friend WithEvents ctlResponse As System.Windows.Forms.TextBox
    Friend WithEvents ctlPassword As System.Windows.Forms.TextBox
    Friend WithEvents ctlAccount As System.Windows.Forms.TextBox
    Friend WithEvents ctlHost As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctlSaveCfg As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctlAuthentication As System.Windows.Forms.CheckBox
    Friend WithEvents ctlLoadCfg As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ctlResult As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
End Namespace
