''' <summary>
''' Serves a web form that sends a Wake-on-LAN request through the WOL object from ASOCKETLib. On
''' the first request only, Page_Load shows the component's build and module details and a sample
''' MAC address. ctlWakeup_Click resets the object, calls WakeUp with the typed address and shows
''' LastError with its description.
''' </summary>
Public Class wakeonlan
    Inherits System.Web.UI.Page

    Protected WithEvents Form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlMacAddress As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlWakeup As Global.System.Web.UI.WebControls.Button
    Protected WithEvents HyperLink1 As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As Global.System.Web.UI.WebControls.Label

    Dim objWOL As New ASOCKETLib.WOL

#Region " Form Initialization "

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Me.ctlInfo.Text = "Build: " & objWOL.Build & "; Module: " & objWOL.Module
            ' The sample is six hyphen-separated hex pairs, and the text is passed to WakeUp
            ' unchanged.
            Me.ctlMacAddress.Text = "00-10-4B-BA-7A-51"
            Me.ctlResult.Text = ""

        End If
    End Sub

#End Region

    Protected Sub ctlWakeup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlWakeup.Click
        objWOL.Clear()
        objWOL.WakeUp(Me.ctlMacAddress.Text)
        ' CStr turns the numeric code into text before it is joined with its description.
        Me.ctlResult.Text = CStr(objWOL.LastError) & ": " & objWOL.GetErrorDescription(objWOL.LastError)
    End Sub

End Class
