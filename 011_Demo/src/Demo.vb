' Builds the start window from a table of captions and form factories, one button per entry, each
' click opening a fresh demo form as a modal dialog owned by this window.
Namespace Demo
''' <summary>The program's start form: opens each of the demo forms.</summary>
Public Class Demo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "SMS and MMS Toolkit Demo"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        ClientSize = New System.Drawing.Size(260, 236)
        ' Each entry pairs a caption with a factory, so a demo form is only created when its
        ' button is clicked; adding an entry adds a button.
        Dim forms = New (String, System.Func(Of System.Windows.Forms.Form))() {
            ("SMS - GSM Modem / Phone...", Function() New SmsGsmForm()),
            ("SMS - SMPP Provider...", Function() New SmsSmppForm()),
            ("SMS - HTTP Provider...", Function() New SmsHttpForm()),
            ("MMS - MM1 (Phone)...", Function() New MmsMm1Form()),
            ("MMS - MM4 (SMTP)...", Function() New MmsMm4Form()),
            ("MMS - MM7 (SOAP)...", Function() New MmsMm7Form())}
        For i = 0 To forms.Length - 1
            Dim create = forms(i).Item2
            ' Buttons stack 36 pixels apart from y=16; the sixth sits at 196 and ends at 224,
            ' inside the 236-pixel client height.
            Dim button As New System.Windows.Forms.Button With {.Text = forms(i).Item1, .Location = New System.Drawing.Point(20, 16 + i * 36), .Size = New System.Drawing.Size(220, 28)}
            AddHandler button.Click, Sub() create().ShowDialog(Me)
            Controls.Add(button)
        Next
    End Sub

End Class
End Namespace
