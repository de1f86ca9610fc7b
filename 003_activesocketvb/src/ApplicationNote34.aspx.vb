Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class httppost
    Inherits System.Web.UI.Page

    Private objHttp As New ASOCKETLib.Http

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Put user code to initialize the page here
        If Not IsPostBack Then
            ' Display build and module
            ctlInfo.Text = "Build: " & objHttp.Build & "; Module: " & objHttp.Module

            ' Default values
            ctlWebSite.Text = "www.samplevendor.example/activsocket/demopost/index.asp"
            ctlVar1.Text = "ActiveSocket"
            ctlVar2.Text = "HTTP Post"
            ctlVar3.Text = "Sample"
            ctlResult.Text = ""
            ctlResponse.Text = ""
        End If
    End Sub

    Protected Sub ctlSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlSubmit.Click
        Dim lErr As Integer

        ctlResult.Text = ""
        ctlResponse.Text = ""

        objHttp.Clear()
        objHttp.UsePost = True

        objHttp.UseSSL = ctlUseSSL.Checked
        objHttp.PostData = "var1=" & ctlVar1.Text & "&var2=" & ctlVar2.Text & "&var3=" & ctlVar3.Text

        objHttp.Connect(ctlWebSite.Text)
        lErr = objHttp.LastError

        If lErr = 0 Then
            ctlResponse.Text = objHttp.ReadData()
            lErr = objHttp.LastError
            objHttp.Disconnect()
        End If

        ctlResult.Text = lErr & ": " & objHttp.GetErrorDescription(lErr)

    End Sub

End Class
