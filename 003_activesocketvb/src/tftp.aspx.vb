''' <summary>
''' Serves a web form that fetches a file over TFTP through the TftpServer object from ASOCKETLib.
''' On the first request, Page_Load shows the component's build and module details and blank inputs
''' with port 69. Each Copy click resets the object, sets the port and binary mode, calls Get with
''' host, remote and local file names, then shows the error code and its description.
''' </summary>
Public Class tftp
    Inherits System.Web.UI.Page

    '*******************************************************************************************
    ' This sample is provided with Active Socket Library to demonstrate integration with
    '   VB.Net
    '*******************************************************************************************

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents Form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlPort As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlHost As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlCopy As Global.System.Web.UI.WebControls.Button
    Protected WithEvents HyperLink1 As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlRemoteFile As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlLocalFile As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' A new component is created with each page instance, so settings from one request do not
    ''' carry over to the next.
    ''' </summary>
    Dim objTftp As New ASOCKETLib.TftpServer

#Region " Form Initialization "

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Defaults are set only on the first request, because Page_Load runs before ctlCopy_Click
        ' and resetting on postback would wipe the submitted input.
        If Not IsPostBack Then
            Me.ctlInfo.Text = "Build: " & objTftp.Build & "; Module: " & objTftp.Module
            Me.ctlHost.Text = ""
            ' 69 is the standard TFTP port.
            Me.ctlPort.Text = "69"
            Me.ctlRemoteFile.Text = ""
            Me.ctlLocalFile.Text = ""
            Me.ctlResult.Text = ""

        End If
    End Sub

#End Region

#Region " Commands execution "

    Protected Sub ctlCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlCopy.Click
        objTftp.Clear()
        ' Integer.Parse throws a FormatException for empty or non-numeric text such as "abc".
        objTftp.HostPort = Integer.Parse(Me.ctlPort.Text)
        objTftp.BinaryTransfer = True
        objTftp.Get(Me.ctlHost.Text, Me.ctlRemoteFile.Text, Me.ctlLocalFile.Text)
        ' Shows the numeric LastError, a colon, then the library's text for that code.
        Me.ctlResult.Text = objTftp.LastError & ": " & objTftp.GetErrorDescription(objTftp.LastError)

    End Sub

#End Region
End Class
