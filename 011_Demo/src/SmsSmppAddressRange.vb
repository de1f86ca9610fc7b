' Edits one SMPP address range string: the caller sets strAddressRange, Load shows it in the text
' box, and OK writes the edited text back and returns OK.
Namespace Demo
Public Class SmsSmppAddressRange
    Public strAddressRange As String = ""

    Private Sub SmsSmppAddressRange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ctlAddressRange.Text = strAddressRange
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strAddressRange = ctlAddressRange.Text
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The text box is not read here, so strAddressRange keeps its prior value.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
