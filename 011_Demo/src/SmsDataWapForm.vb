Namespace Demo
''' <summary>Builds a WAP Push message (a Service Indication: a link and its text) as the hexadecimal data of an SMS
''' with a User Data Header.</summary>
Public Class SmsDataWapForm
    Inherits System.Windows.Forms.Form

    ''' <summary>The message data, set when OK is clicked.</summary>
    Public strWAPCoding As String = ""

    Friend WithEvents ctlUrl As New System.Windows.Forms.TextBox With {.Name = "ctlUrl", .Location = New System.Drawing.Point(80, 12), .Width = 300, .Text = "http://"}
    Friend WithEvents ctlDescription As New System.Windows.Forms.TextBox With {.Name = "ctlDescription", .Location = New System.Drawing.Point(80, 40), .Width = 300}
    Friend WithEvents btnOK As New System.Windows.Forms.Button With {.Name = "btnOK", .Text = "OK", .Location = New System.Drawing.Point(224, 72)}
    Friend WithEvents btnCancel As New System.Windows.Forms.Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New System.Drawing.Point(305, 72)}

    Public Sub New()
        Text = "WAP Push"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New System.Drawing.Size(392, 108)
        Controls.Add(New System.Windows.Forms.Label With {.Text = "URL:", .Location = New System.Drawing.Point(12, 15), .AutoSize = True})
        Controls.Add(New System.Windows.Forms.Label With {.Text = "Text:", .Location = New System.Drawing.Point(12, 43), .AutoSize = True})
        Controls.AddRange({ctlUrl, ctlDescription, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strWAPCoding = WapPush(ctlUrl.Text, ctlDescription.Text)
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>UDH (16-bit ports 2948 from 9200), the WSP push header (application/vnd.wap.sic), then the Service
    ''' Indication in WBXML, all as hexadecimal digits.</summary>
    Public Shared Function WapPush(ByVal strUrl As String, ByVal strText As String) As String
        Dim bytes As New System.Collections.Generic.List(Of Byte) From {&H6, &H5, &H4, &HB, &H84, &H23, &HF0, &H1, &H6, &H1, &HAE}
        Dim href As Byte = &HC                          ' href="http://", then the rest of the address
        If strUrl.StartsWith("https://") Then href = &HE
        bytes.AddRange({&H2, &H5, &H6A, &H0, &H45, &HC6, href, &H3})
        bytes.AddRange(System.Text.Encoding.UTF8.GetBytes(System.Text.RegularExpressions.Regex.Replace(strUrl, "^https?://", "")))
        bytes.AddRange({&H0, &H1, &H3})
        bytes.AddRange(System.Text.Encoding.UTF8.GetBytes(strText))
        bytes.AddRange({&H0, &H1, &H1})
        Return String.Concat(bytes.Select(Function(b) b.ToString("X2")))
    End Function

End Class
End Namespace
