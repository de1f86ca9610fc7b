Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsSendOptionsForm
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ctlUDH = New System.Windows.Forms.CheckBox
        Me.ctlDeliveryReport = New System.Windows.Forms.CheckBox
        Me.ctlImmediateDisplay = New System.Windows.Forms.CheckBox
        Me.ctlMultiPart = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ctlUDH)
        Me.GroupBox1.Controls.Add(Me.ctlDeliveryReport)
        Me.GroupBox1.Controls.Add(Me.ctlImmediateDisplay)
        Me.GroupBox1.Controls.Add(Me.ctlMultiPart)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 160)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SMS Send Options"
        '
        'ctlUDH
        '
        Me.ctlUDH.Location = New System.Drawing.Point(16, 96)
        Me.ctlUDH.Name = "ctlUDH"
        Me.ctlUDH.Size = New System.Drawing.Size(224, 24)
        Me.ctlUDH.TabIndex = 4
        Me.ctlUDH.Text = "&User Data Header"
        '
        'ctlDeliveryReport
        '
        Me.ctlDeliveryReport.Location = New System.Drawing.Point(16, 72)
        Me.ctlDeliveryReport.Name = "ctlDeliveryReport"
        Me.ctlDeliveryReport.Size = New System.Drawing.Size(224, 24)
        Me.ctlDeliveryReport.TabIndex = 3
        Me.ctlDeliveryReport.Text = "&Request delivery report"
        '
        'ctlImmediateDisplay
        '
        Me.ctlImmediateDisplay.Location = New System.Drawing.Point(16, 48)
        Me.ctlImmediateDisplay.Name = "ctlImmediateDisplay"
        Me.ctlImmediateDisplay.Size = New System.Drawing.Size(240, 24)
        Me.ctlImmediateDisplay.TabIndex = 2
        Me.ctlImmediateDisplay.Text = "&Immediate display"
        '
        'ctlMultiPart
        '
        Me.ctlMultiPart.Location = New System.Drawing.Point(16, 24)
        Me.ctlMultiPart.Name = "ctlMultiPart"
        Me.ctlMultiPart.Size = New System.Drawing.Size(224, 24)
        Me.ctlMultiPart.TabIndex = 0
        Me.ctlMultiPart.Text = "&Allow multipart messages"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(120, 180)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(208, 180)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'SmsSendOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 214)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmsSendOptionsForm"
        Me.Text = "SmsSendOptionsForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ctlUDH As System.Windows.Forms.CheckBox
    Friend WithEvents ctlDeliveryReport As System.Windows.Forms.CheckBox
    Friend WithEvents ctlImmediateDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents ctlMultiPart As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
