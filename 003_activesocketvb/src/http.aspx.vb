' Web page that fetches a web address through the ASOCKETLib Http component and shows the returned
' data and a final error code. Page_Load sets starting values on the first request only.
' ctlSubmit_Click applies the SSL and credential settings, then connects, reads and disconnects,
' and reports the last error.
Imports ASOCKETLib

Public Class http
    Inherits System.Web.UI.Page


    ' Declare global variables
    Dim objHttp As New ASOCKETLib.Http


    ' ======================================================================================================
    ' Page_Load
    ' ======================================================================================================
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs only on the first request so that postbacks keep the user's entries.
        If Not IsPostBack Then
            ' Display information
            ctlInfo.Text = "Build: " & objHttp.Build & "; Module: " & objHttp.Module

            ctlWebSite.Text = "www.samples-host.example/products"
            ctlWebAccount.Text = ""
            ctlWebPassword.Text = ""
            ctlUseSSL.Checked = False
            ctlResult.Text = ""
            ctlResponse.Text = ""
        End If
    End Sub


    ' ======================================================================================================
    ' Event: Click
    ' ======================================================================================================
    Protected Sub ctlSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlSubmit.Click
        Dim nError As Integer


        ctlResult.Text = ""
        ctlResponse.Text = ""

        ' Reset everything
        objHttp.Clear()

        ' Set parameters
        objHttp.UseSSL = ctlUseSSL.Checked
        ' Account and password are passed exactly as typed; empty boxes give empty strings.
        objHttp.WebAccount = ctlWebAccount.Text
        objHttp.WebPassword = ctlWebPassword.Text

        ' Connect
        objHttp.Connect(ctlWebSite.Text)
        nError = objHttp.LastError
        ' ReadData and Disconnect run only after a successful connect; otherwise the connect error
        ' is what gets reported.
        If nError = 0 Then
            ' Read data
            ctlResponse.Text = objHttp.ReadData()
            ' The read's outcome replaces the connect result, so the result line reflects
            ' ReadData, and Disconnect runs even when the read failed.
            nError = objHttp.LastError

            ' Disconnect
            objHttp.Disconnect()
        End If

        ' Display result
        ctlResult.Text = nError & ": " & objHttp.GetErrorDescription(nError)
    End Sub
End Class
