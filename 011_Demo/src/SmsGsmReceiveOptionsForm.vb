' Modal dialog that edits two public fields: the caller sets numMessageStorage and
' bDeleteAfterReceive, Load copies them into the controls, OK copies the controls back, and Cancel
' leaves the fields as they were.
Namespace Demo
''' <summary>Where the GSM form reads received messages from, and whether it deletes them afterwards.</summary>
Public Class SmsGsmReceiveOptionsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>0: the SIM card; 1: the phone's own memory.</summary>
    Public numMessageStorage As Integer = 0
    ''' <summary>
    ''' Shown and returned through the check box; starts unchecked.
    ''' </summary>
    Public bDeleteAfterReceive As Boolean = False

    Friend WithEvents ctlStorage As New System.Windows.Forms.ComboBox With {.Name = "ctlStorage", .Location = New System.Drawing.Point(120, 12), .Width = 160, .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList}
    Friend WithEvents ctlDelete As New System.Windows.Forms.CheckBox With {.Name = "ctlDelete", .Text = "Delete messages after receiving them", .Location = New System.Drawing.Point(12, 44), .AutoSize = True}
    Friend WithEvents btnOK As New System.Windows.Forms.Button With {.Name = "btnOK", .Text = "OK", .Location = New System.Drawing.Point(124, 76)}
    Friend WithEvents btnCancel As New System.Windows.Forms.Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New System.Drawing.Point(205, 76)}

    Public Sub New()
        Text = "SMS Receive Options"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New System.Drawing.Size(292, 112)
        ' Item order matters: index 0 is the SIM card and index 1 phone memory, matching the
        ' values numMessageStorage holds.
        ctlStorage.Items.AddRange({"SIM card", "Phone memory"})
        Controls.Add(New System.Windows.Forms.Label With {.Text = "Message storage:", .Location = New System.Drawing.Point(12, 15), .AutoSize = True})
        Controls.AddRange({ctlStorage, ctlDelete, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub SmsGsmReceiveOptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The index must be -1, 0 or 1; any other value makes the ComboBox throw
        ' ArgumentOutOfRangeException as the form loads, and -1 leaves nothing selected.
        ctlStorage.SelectedIndex = numMessageStorage
        ctlDelete.Checked = bDeleteAfterReceive
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing selected this stores -1; otherwise the index 0 or 1.
        numMessageStorage = ctlStorage.SelectedIndex
        bDeleteAfterReceive = ctlDelete.Checked
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
