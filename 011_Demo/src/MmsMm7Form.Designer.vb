Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MmsMm7Form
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ctlView = New System.Windows.Forms.Button
        Me.ctlLogFile = New System.Windows.Forms.TextBox
        Me.ctlResponse = New System.Windows.Forms.TextBox
        Me.ctlResult = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.ctlVariation = New System.Windows.Forms.ComboBox
        Me.ctlBrowse = New System.Windows.Forms.Button
        Me.ctlAttachment = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ctlPassword = New System.Windows.Forms.TextBox
        Me.ctlSend = New System.Windows.Forms.Button
        Me.ctlAccount = New System.Windows.Forms.TextBox
        Me.ctlSubject = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ctlURL = New System.Windows.Forms.TextBox
        Me.ctlBody = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ctlSender = New System.Windows.Forms.TextBox
        Me.ctlSaveCfg = New System.Windows.Forms.Button
        Me.ctlUseSSL = New System.Windows.Forms.CheckBox
        Me.ctlRecipient = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ctlUseAuthentication = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ctlScheme = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ctlVersion = New System.Windows.Forms.ComboBox
        Me.ctlLoadCfg = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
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
        Me.GroupBox4.Size = New System.Drawing.Size(556, 104)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Result && Logging"
        '
        'ctlView
        '
        Me.ctlView.Location = New System.Drawing.Point(468, 72)
        Me.ctlView.Name = "ctlView"
        Me.ctlView.Size = New System.Drawing.Size(76, 22)
        Me.ctlView.TabIndex = 6
        Me.ctlView.Text = "&View..."
        '
        'ctlLogFile
        '
        Me.ctlLogFile.Location = New System.Drawing.Point(80, 72)
        Me.ctlLogFile.Name = "ctlLogFile"
        Me.ctlLogFile.Size = New System.Drawing.Size(384, 20)
        Me.ctlLogFile.TabIndex = 5
        '
        'ctlResponse
        '
        Me.ctlResponse.Location = New System.Drawing.Point(80, 48)
        Me.ctlResponse.Name = "ctlResponse"
        Me.ctlResponse.ReadOnly = True
        Me.ctlResponse.Size = New System.Drawing.Size(464, 20)
        Me.ctlResponse.TabIndex = 3
        Me.ctlResponse.Text = "N/A"
        '
        'ctlResult
        '
        Me.ctlResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlResult.Location = New System.Drawing.Point(80, 24)
        Me.ctlResult.Name = "ctlResult"
        Me.ctlResult.ReadOnly = True
        Me.ctlResult.Size = New System.Drawing.Size(464, 20)
        Me.ctlResult.TabIndex = 1
        Me.ctlResult.Text = "N/A"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 23)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "&Logfile:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Response:"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Result:"
        '
        'ctlVariation
        '
        Me.ctlVariation.Location = New System.Drawing.Point(80, 148)
        Me.ctlVariation.Name = "ctlVariation"
        Me.ctlVariation.Size = New System.Drawing.Size(96, 21)
        Me.ctlVariation.TabIndex = 10
        '
        'ctlBrowse
        '
        Me.ctlBrowse.Location = New System.Drawing.Point(480, 136)
        Me.ctlBrowse.Name = "ctlBrowse"
        Me.ctlBrowse.Size = New System.Drawing.Size(64, 22)
        Me.ctlBrowse.TabIndex = 10
        Me.ctlBrowse.Text = "&Browse..."
        '
        'ctlAttachment
        '
        Me.ctlAttachment.Location = New System.Drawing.Point(80, 136)
        Me.ctlAttachment.Name = "ctlAttachment"
        Me.ctlAttachment.Size = New System.Drawing.Size(392, 20)
        Me.ctlAttachment.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "&Variation:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(544, 3)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'ctlPassword
        '
        Me.ctlPassword.Location = New System.Drawing.Point(376, 92)
        Me.ctlPassword.Name = "ctlPassword"
        Me.ctlPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctlPassword.Size = New System.Drawing.Size(168, 20)
        Me.ctlPassword.TabIndex = 7
        '
        'ctlSend
        '
        Me.ctlSend.Location = New System.Drawing.Point(80, 164)
        Me.ctlSend.Name = "ctlSend"
        Me.ctlSend.Size = New System.Drawing.Size(464, 22)
        Me.ctlSend.TabIndex = 11
        Me.ctlSend.Text = "&Send Message"
        '
        'ctlAccount
        '
        Me.ctlAccount.Location = New System.Drawing.Point(156, 92)
        Me.ctlAccount.Name = "ctlAccount"
        Me.ctlAccount.Size = New System.Drawing.Size(144, 20)
        Me.ctlAccount.TabIndex = 5
        '
        'ctlSubject
        '
        Me.ctlSubject.Location = New System.Drawing.Point(80, 48)
        Me.ctlSubject.Name = "ctlSubject"
        Me.ctlSubject.Size = New System.Drawing.Size(464, 20)
        Me.ctlSubject.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(320, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "&Password:"
        '
        'ctlURL
        '
        Me.ctlURL.Location = New System.Drawing.Point(80, 24)
        Me.ctlURL.Name = "ctlURL"
        Me.ctlURL.Size = New System.Drawing.Size(464, 20)
        Me.ctlURL.TabIndex = 1
        '
        'ctlBody
        '
        Me.ctlBody.Location = New System.Drawing.Point(80, 72)
        Me.ctlBody.Multiline = True
        Me.ctlBody.Name = "ctlBody"
        Me.ctlBody.Size = New System.Drawing.Size(464, 60)
        Me.ctlBody.TabIndex = 7
        Me.ctlBody.Text = "Hello World !!!"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&URL:"
        '
        'ctlSender
        '
        Me.ctlSender.Location = New System.Drawing.Point(320, 24)
        Me.ctlSender.Name = "ctlSender"
        Me.ctlSender.Size = New System.Drawing.Size(224, 20)
        Me.ctlSender.TabIndex = 3
        '
        'ctlSaveCfg
        '
        Me.ctlSaveCfg.Location = New System.Drawing.Point(320, 180)
        Me.ctlSaveCfg.Name = "ctlSaveCfg"
        Me.ctlSaveCfg.Size = New System.Drawing.Size(224, 22)
        Me.ctlSaveCfg.TabIndex = 16
        Me.ctlSaveCfg.Text = "&Save MM7 Configuration..."
        '
        'ctlUseSSL
        '
        Me.ctlUseSSL.Location = New System.Drawing.Point(80, 48)
        Me.ctlUseSSL.Name = "ctlUseSSL"
        Me.ctlUseSSL.Size = New System.Drawing.Size(104, 24)
        Me.ctlUseSSL.TabIndex = 2
        Me.ctlUseSSL.Text = "Use &SSL"
        '
        'ctlRecipient
        '
        Me.ctlRecipient.Location = New System.Drawing.Point(80, 24)
        Me.ctlRecipient.Name = "ctlRecipient"
        Me.ctlRecipient.Size = New System.Drawing.Size(200, 20)
        Me.ctlRecipient.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(96, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "A&ccount:"
        '
        'ctlUseAuthentication
        '
        Me.ctlUseAuthentication.Location = New System.Drawing.Point(80, 72)
        Me.ctlUseAuthentication.Name = "ctlUseAuthentication"
        Me.ctlUseAuthentication.Size = New System.Drawing.Size(136, 16)
        Me.ctlUseAuthentication.TabIndex = 3
        Me.ctlUseAuthentication.Text = "Use &Authentication"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(288, 28)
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
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(188, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "&XML Scheme:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Bod&y:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(372, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "XML &Version:"
        '
        'ctlScheme
        '
        Me.ctlScheme.Location = New System.Drawing.Point(260, 148)
        Me.ctlScheme.Name = "ctlScheme"
        Me.ctlScheme.Size = New System.Drawing.Size(104, 21)
        Me.ctlScheme.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "S&ubject:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ctlVersion)
        Me.GroupBox2.Controls.Add(Me.ctlScheme)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.ctlVariation)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.ctlPassword)
        Me.GroupBox2.Controls.Add(Me.ctlAccount)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ctlUseAuthentication)
        Me.GroupBox2.Controls.Add(Me.ctlUseSSL)
        Me.GroupBox2.Controls.Add(Me.ctlURL)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ctlSaveCfg)
        Me.GroupBox2.Controls.Add(Me.ctlLoadCfg)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(556, 216)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MMS Server Settings"
        '
        'ctlVersion
        '
        Me.ctlVersion.Location = New System.Drawing.Point(440, 148)
        Me.ctlVersion.Name = "ctlVersion"
        Me.ctlVersion.Size = New System.Drawing.Size(104, 21)
        Me.ctlVersion.TabIndex = 14
        '
        'ctlLoadCfg
        '
        Me.ctlLoadCfg.Location = New System.Drawing.Point(80, 180)
        Me.ctlLoadCfg.Name = "ctlLoadCfg"
        Me.ctlLoadCfg.Size = New System.Drawing.Size(204, 22)
        Me.ctlLoadCfg.TabIndex = 15
        Me.ctlLoadCfg.Text = "&Load MM7 Configuration..."
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "&To:"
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
        Me.GroupBox3.Size = New System.Drawing.Size(556, 192)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "MMS Message"
        '
        'MmsMm7Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 545)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MmsMm7Form"
        Me.Text = "MMS via MM7"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlView As System.Windows.Forms.Button
    Friend WithEvents ctlLogFile As System.Windows.Forms.TextBox
    Friend WithEvents ctlResponse As System.Windows.Forms.TextBox
    Friend WithEvents ctlResult As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ctlVariation As System.Windows.Forms.ComboBox
    Friend WithEvents ctlBrowse As System.Windows.Forms.Button
    Friend WithEvents ctlAttachment As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlPassword As System.Windows.Forms.TextBox
    Friend WithEvents ctlSend As System.Windows.Forms.Button
    Friend WithEvents ctlAccount As System.Windows.Forms.TextBox
    Friend WithEvents ctlSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctlURL As System.Windows.Forms.TextBox
    Friend WithEvents ctlBody As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctlSender As System.Windows.Forms.TextBox
    Friend WithEvents ctlSaveCfg As System.Windows.Forms.Button
    Friend WithEvents ctlUseSSL As System.Windows.Forms.CheckBox
    Friend WithEvents ctlRecipient As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ctlUseAuthentication As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ctlScheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlVersion As System.Windows.Forms.ComboBox
    Friend WithEvents ctlLoadCfg As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
End Namespace
