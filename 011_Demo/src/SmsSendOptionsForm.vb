' Keeps four SMS sending flags in public fields that a caller sets before showing this dialog and
' reads after it closes. Load copies the fields into the check boxes, OK copies the boxes back and
' returns OK, and Cancel returns Cancel without changing the fields.
Namespace Demo
Public Class SmsSendOptionsForm
    Public bMultipart As Boolean = True
    Public bImmediateDisplay As Boolean = False
    Public bDeliveryReport As Boolean = True
    Public bUDH As Boolean = False

    Private Sub SmsSendOptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ctlMultiPart.Checked = bMultipart
        ctlImmediateDisplay.Checked = bImmediateDisplay
        ctlDeliveryReport.Checked = bDeliveryReport
        ctlUDH.Checked = bUDH
    End Sub

    ''' <summary>
    ''' Restores the field initializer values but leaves the check boxes alone, so the reset only
    ''' shows on screen if called before Load runs.
    ''' </summary>
    Public Sub ResetFlags()
        bMultipart = True
        bImmediateDisplay = False
        bDeliveryReport = True
        bUDH = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bMultipart = ctlMultiPart.Checked
        bImmediateDisplay = ctlImmediateDisplay.Checked
        bDeliveryReport = ctlDeliveryReport.Checked
        bUDH = ctlUDH.Checked
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
