Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsSmppAdvancedForm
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ctlSystemType = New System.Windows.Forms.TextBox()
        Me.ctlDestinationNPI = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ctlDestinationTON = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ctlSourceNPI = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ctlSourceTON = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ctlSourceAddress = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ctlAddressRange = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ctlCharacterSet = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ctlMaxThroughput = New System.Windows.Forms.TextBox()
        Me.ctlServerKeepAlive = New System.Windows.Forms.TextBox()
        Me.ctlServerTimeout = New System.Windows.Forms.TextBox()
        Me.ctlInterfaceVersion = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(236, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "milliseconds"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(236, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "seconds"
        '
        'Label8
        '
        Me.Label8.Controls.Add(Me.Label4)
        Me.Label8.Controls.Add(Me.Label3)
        Me.Label8.Controls.Add(Me.Label2)
        Me.Label8.Controls.Add(Me.ctlSystemType)
        Me.Label8.Controls.Add(Me.ctlDestinationNPI)
        Me.Label8.Controls.Add(Me.Label17)
        Me.Label8.Controls.Add(Me.ctlDestinationTON)
        Me.Label8.Controls.Add(Me.Label16)
        Me.Label8.Controls.Add(Me.ctlSourceNPI)
        Me.Label8.Controls.Add(Me.Label15)
        Me.Label8.Controls.Add(Me.ctlSourceTON)
        Me.Label8.Controls.Add(Me.Label14)
        Me.Label8.Controls.Add(Me.ctlSourceAddress)
        Me.Label8.Controls.Add(Me.Label13)
        Me.Label8.Controls.Add(Me.ctlAddressRange)
        Me.Label8.Controls.Add(Me.Label12)
        Me.Label8.Controls.Add(Me.Label11)
        Me.Label8.Controls.Add(Me.ctlCharacterSet)
        Me.Label8.Controls.Add(Me.Label10)
        Me.Label8.Controls.Add(Me.ctlMaxThroughput)
        Me.Label8.Controls.Add(Me.ctlServerKeepAlive)
        Me.Label8.Controls.Add(Me.ctlServerTimeout)
        Me.Label8.Controls.Add(Me.ctlInterfaceVersion)
        Me.Label8.Controls.Add(Me.Label7)
        Me.Label8.Controls.Add(Me.Label6)
        Me.Label8.Controls.Add(Me.Label5)
        Me.Label8.Controls.Add(Me.Label1)
        Me.Label8.Location = New System.Drawing.Point(12, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(408, 324)
        Me.Label8.TabIndex = 2
        Me.Label8.TabStop = False
        Me.Label8.Text = "Advanced SMPP Settings"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(236, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "#messages p/sec (0: unlimited)"
        '
        'ctlSystemType
        '
        Me.ctlSystemType.Location = New System.Drawing.Point(124, 120)
        Me.ctlSystemType.Name = "ctlSystemType"
        Me.ctlSystemType.Size = New System.Drawing.Size(100, 20)
        Me.ctlSystemType.TabIndex = 12
        '
        'ctlDestinationNPI
        '
        Me.ctlDestinationNPI.Location = New System.Drawing.Point(124, 288)
        Me.ctlDestinationNPI.Name = "ctlDestinationNPI"
        Me.ctlDestinationNPI.Size = New System.Drawing.Size(240, 21)
        Me.ctlDestinationNPI.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(24, 292)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 16)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "De&stination NPI:"
        '
        'ctlDestinationTON
        '
        Me.ctlDestinationTON.Location = New System.Drawing.Point(124, 264)
        Me.ctlDestinationTON.Name = "ctlDestinationTON"
        Me.ctlDestinationTON.Size = New System.Drawing.Size(240, 21)
        Me.ctlDestinationTON.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(24, 268)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 16)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Destinat&ion TON:"
        '
        'ctlSourceNPI
        '
        Me.ctlSourceNPI.Location = New System.Drawing.Point(124, 240)
        Me.ctlSourceNPI.Name = "ctlSourceNPI"
        Me.ctlSourceNPI.Size = New System.Drawing.Size(240, 21)
        Me.ctlSourceNPI.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(24, 244)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 16)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Source N&PI:"
        '
        'ctlSourceTON
        '
        Me.ctlSourceTON.Location = New System.Drawing.Point(124, 216)
        Me.ctlSourceTON.Name = "ctlSourceTON"
        Me.ctlSourceTON.Size = New System.Drawing.Size(240, 21)
        Me.ctlSourceTON.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(24, 220)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 16)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Sou&rce TON:"
        '
        'ctlSourceAddress
        '
        Me.ctlSourceAddress.Location = New System.Drawing.Point(124, 192)
        Me.ctlSourceAddress.Name = "ctlSourceAddress"
        Me.ctlSourceAddress.Size = New System.Drawing.Size(240, 20)
        Me.ctlSourceAddress.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(24, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "So&urce Address:"
        '
        'ctlAddressRange
        '
        Me.ctlAddressRange.Location = New System.Drawing.Point(124, 168)
        Me.ctlAddressRange.Name = "ctlAddressRange"
        Me.ctlAddressRange.Size = New System.Drawing.Size(240, 20)
        Me.ctlAddressRange.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(24, 172)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Address Ran&ge:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 124)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "S&ystem Type:"
        '
        'ctlCharacterSet
        '
        Me.ctlCharacterSet.Location = New System.Drawing.Point(124, 144)
        Me.ctlCharacterSet.Name = "ctlCharacterSet"
        Me.ctlCharacterSet.Size = New System.Drawing.Size(240, 21)
        Me.ctlCharacterSet.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(24, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "&Character Set:"
        '
        'ctlMaxThroughput
        '
        Me.ctlMaxThroughput.Location = New System.Drawing.Point(124, 96)
        Me.ctlMaxThroughput.Name = "ctlMaxThroughput"
        Me.ctlMaxThroughput.Size = New System.Drawing.Size(100, 20)
        Me.ctlMaxThroughput.TabIndex = 9
        '
        'ctlServerKeepAlive
        '
        Me.ctlServerKeepAlive.Location = New System.Drawing.Point(124, 72)
        Me.ctlServerKeepAlive.Name = "ctlServerKeepAlive"
        Me.ctlServerKeepAlive.Size = New System.Drawing.Size(100, 20)
        Me.ctlServerKeepAlive.TabIndex = 6
        '
        'ctlServerTimeout
        '
        Me.ctlServerTimeout.Location = New System.Drawing.Point(124, 48)
        Me.ctlServerTimeout.Name = "ctlServerTimeout"
        Me.ctlServerTimeout.Size = New System.Drawing.Size(100, 20)
        Me.ctlServerTimeout.TabIndex = 3
        '
        'ctlInterfaceVersion
        '
        Me.ctlInterfaceVersion.Location = New System.Drawing.Point(124, 24)
        Me.ctlInterfaceVersion.Name = "ctlInterfaceVersion"
        Me.ctlInterfaceVersion.Size = New System.Drawing.Size(240, 21)
        Me.ctlInterfaceVersion.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "&Server Timeout:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Server &Keep Alive:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Ma&x. Throughput:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Interface Version:"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(304, 352)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(220, 352)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'SmsSmppAdvancedForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 383)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmsSmppAdvancedForm"
        Me.Text = "SMPP - Advanced Provider Settings"
        Me.Label8.ResumeLayout(False)
        Me.Label8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ctlSystemType As System.Windows.Forms.TextBox
    Friend WithEvents ctlDestinationNPI As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ctlDestinationTON As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ctlSourceNPI As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ctlSourceTON As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ctlSourceAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ctlAddressRange As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ctlCharacterSet As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ctlMaxThroughput As System.Windows.Forms.TextBox
    Friend WithEvents ctlServerKeepAlive As System.Windows.Forms.TextBox
    Friend WithEvents ctlServerTimeout As System.Windows.Forms.TextBox
    Friend WithEvents ctlInterfaceVersion As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
End Namespace
