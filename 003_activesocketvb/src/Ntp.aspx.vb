' Queries a time server from a web page through the ASOCKETLib Ntp component. The first load shows
' the component's build info and a default server, and the query button clears the component,
' fetches the time and reports the result code.
Imports System.Web.UI

Public Class NtpPage
    Inherits System.Web.UI.Page
    Dim objNtp As New ASOCKETLib.Ntp
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If IsPostBack = False Then
            Me.ctlInfo.Text = "Build: " & objNtp.Build & _
                "; Module: " & objNtp.Module
            Me.ctlTimeServer.Text = "ntp.timeserver.example"
            Me.ctlResult.Text = ""
            Me.ctlTimeInfo.Text = ""
        End If
    End Sub

    Protected Sub ctlQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlQuery.Click
        Dim lResult As Integer

        objNtp.Clear()

        objNtp.GetTime(Me.ctlTimeServer.Text)

        lResult = objNtp.LastError
        ' The time fields are shown only when LastError is 0; otherwise ctlTimeInfo keeps its
        ' earlier text.
        If (lResult = 0) Then
            Me.ctlTimeInfo.Text = _
                "Time on timeserver: " & _
                DateSerial(objNtp.Year, objNtp.Month, objNtp.Day) & " " & _
                TimeSerial(objNtp.Hour, objNtp.Minute, objNtp.Second) & _
                vbCrLf & _
                "Difference between Time Server and Local Computer: " & _
                objNtp.LocalOffsetSeconds & " seconds"
        End If

        ' Shown on success and failure alike.
        Me.ctlResult.Text = lResult & ": " & objNtp.GetErrorDescription(lResult)

    End Sub
End Class
