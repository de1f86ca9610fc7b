Namespace Demo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsSmppAddressRange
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.label4 = New System.Windows.Forms.Label
        Me.ctlAddressRange = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(340, 169)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(260, 169)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(12, 137)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(348, 16)
        Me.label4.TabIndex = 19
        Me.label4.Text = "NOTE: Use international number format, like: +4412345678"
        '
        'ctlAddressRange
        '
        Me.ctlAddressRange.Location = New System.Drawing.Point(124, 97)
        Me.ctlAddressRange.Name = "ctlAddressRange"
        Me.ctlAddressRange.Size = New System.Drawing.Size(160, 20)
        Me.ctlAddressRange.TabIndex = 18
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(12, 105)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(112, 12)
        Me.label3.TabIndex = 17
        Me.label3.Text = "Your mobile number:"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(12, 49)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(404, 44)
        Me.label2.TabIndex = 16
        Me.label2.Text = "You can only receive SMS messages from this mobile number. After connecting to thi" & _
            "s gateway, you can receive by sending messages to +15550100123, but only from yo" & _
            "ur own mobile number."
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(12, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(408, 32)
        Me.label1.TabIndex = 15
        Me.label1.Text = "If you want to receive SMS messages via the BradeNor SMPP demo gateway, you n" & _
            "eed to enter your mobile number below."
        '
        'SmsSmppAddressRange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 202)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.ctlAddressRange)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmsSmppAddressRange"
        Me.Text = "Setup SMS receive via BradeNor Gateway"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents ctlAddressRange As System.Windows.Forms.TextBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
End Class
End Namespace
