Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class icmp
    Inherits System.Web.UI.Page

    Private objIcmp As New ASOCKETLib.Icmp

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Put user code to initialize the page here
        If IsPostBack = False Then

            ' Display build and module
            ctlInfo.Text = "Build: " & objIcmp.Build & "; Module: " & objIcmp.Module

            ' Default values
            ctlHost.Text = "www.samplevendor.example"
            ctlTimeout.Text = "5000"
            ctlTtl.Text = "255"

            ctlResult.Text = ""
            ctlReply.Text = ""
        End If
    End Sub

    Protected Sub ctlPing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlPing.Click
        ctlReply.Text = ""

        objIcmp.Clear()
        objIcmp.Ttl = Int32.Parse(ctlTtl.Text)
        objIcmp.Ping(ctlHost.Text, Int32.Parse(ctlTimeout.Text))

        ctlResult.Text = objIcmp.LastError & ": " & objIcmp.GetErrorDescription(objIcmp.LastError)

        If objIcmp.LastError = 0 Then
            ctlReply.Text = "Reply from " & ctlHost.Text & ": time=" & objIcmp.LastDuration & "ms TTL=" & objIcmp.LastTtl
        End If
    End Sub

End Class
