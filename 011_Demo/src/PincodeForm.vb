' Modal dialog that collects a SIM PIN in a masked box; callers read strPincode after ShowDialog
' returns OK, while Cancel leaves it unchanged.
Namespace Demo
''' <summary>Asks for the SIM card's PIN code.</summary>
Public Class PincodeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>The PIN typed; replaced only when OK is clicked.</summary>
    Public strPincode As String = ""

    ''' <summary>
    ''' UseSystemPasswordChar shows the system mask character instead of the digits typed.
    ''' </summary>
    Friend WithEvents ctlPincode As New System.Windows.Forms.TextBox With {.Name = "ctlPincode", .Location = New System.Drawing.Point(12, 32), .Width = 200, .UseSystemPasswordChar = True}
    Friend WithEvents btnOK As New System.Windows.Forms.Button With {.Name = "btnOK", .Text = "OK", .Location = New System.Drawing.Point(56, 64)}
    Friend WithEvents btnCancel As New System.Windows.Forms.Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New System.Drawing.Point(137, 64)}

    Public Sub New()
        Text = "Enter Pincode"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New System.Drawing.Size(224, 100)
        Controls.Add(New System.Windows.Forms.Label With {.Text = "SIM card PIN code:", .Location = New System.Drawing.Point(12, 12), .AutoSize = True})
        Controls.AddRange({ctlPincode, btnOK, btnCancel})
        ' Enter triggers OK and Esc triggers Cancel, so both keyboard paths go through the click
        ' handlers below.
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub PincodeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing on every load keeps an earlier entry from showing when the same instance is
        ' shown again; strPincode itself keeps its old value.
        ctlPincode.Text = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strPincode = ctlPincode.Text
        ' The value set here is what ShowDialog returns to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
