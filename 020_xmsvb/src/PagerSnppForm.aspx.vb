' Sends a pager message over SNPP and shows the numeric result, its description and the provider's
' reply. The first load fills the server list and the default port. The click handler clears and
' refills the message and protocol objects, sends, then passes the protocol's error and response
' to UpdateResult.
Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class PagerSnppForm
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Both objects are built anew with each page instance, so no state carries between requests.
    ''' </summary>
    Private objSnppProtocol As New AXmsCtrl.PagerProtocolSnpp
    Private objPagerMessage As New AXmsCtrl.PagerMessage

    ' Page loading event
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On postback the list and port come back from view state, and filling them again would
        ' undo the user's choices.
        If IsPostBack Then Exit Sub

        ' Initialize information
        ctlInfo.Text = "Build: " & objSnppProtocol.Build & "; Module: " & objSnppProtocol.Module

        ' Initialize SNPP server drop-down list
        ctlServer.Items.Clear()

        ctlServer.Items.Add("snpp.myairmail.com")
        ctlServer.Items.Add("snpp.pageallcom.com")
        ctlServer.Items.Add("snpp.americanmessaging.net")
        ctlServer.Items.Add("snpp.attws.net")
        ctlServer.Items.Add("pmcl.net")
        ctlServer.Items.Add("page.contactwireless.com")
        ctlServer.Items.Add("www.webpager.us")
        ctlServer.Items.Add("epage.graylink.com")
        ctlServer.Items.Add("alphapage.cc")
        ctlServer.Items.Add("mail2.illinoissignal.net")
        ctlServer.Items.Add("ipnpaging.com")
        ctlServer.Items.Add("snpp.lauttamus.com")
        ctlServer.Items.Add("snpp.mobilcom.net")
        ctlServer.Items.Add("pecos.nextel.com")
        ctlServer.Items.Add("snpp.nextel.com")
        ctlServer.Items.Add("snpp.ucom.com")
        ctlServer.Items.Add("mail.pagerpeople.com")
        ctlServer.Items.Add("snpp.sbc.com")
        ctlServer.Items.Add("snpp.acswireless.com")

        ' Index 1 makes the second server in the list the default.
        ctlServer.SelectedIndex = 1

        ' Initialize other values
        ctlPort.Text = "444"
    End Sub

    ' Event when user clicks "Send Message" button
    Protected Sub ctlSendMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctlSendMessage.Click
        objPagerMessage.Clear()

        objPagerMessage.Recipient = ctlPagerID.Text
        objPagerMessage.Data = ctlMessage.Text

        objSnppProtocol.Clear()
        objSnppProtocol.Server = ctlServer.SelectedItem.ToString()
        ' Integer.Parse throws on empty or non-numeric port text, such as "44a", so Send is never
        ' reached.
        objSnppProtocol.ServerPort = Integer.Parse(ctlPort.Text.ToString())
        objSnppProtocol.ServerTimeout = 2000

        objSnppProtocol.Send(objPagerMessage)
        ' LastError and ProviderResponse are read only after Send, so they describe this attempt.
        UpdateResult(objSnppProtocol.LastError, objSnppProtocol.ProviderResponse)

    End Sub

    ' Updating results
    Private Sub UpdateResult(ByVal numResult As Integer, ByVal strResponse As String)
        ' A result of 0 shows as "0: " followed by the protocol's description for code 0.
        ctlResult.Text = numResult.ToString() + ": " + objSnppProtocol.GetErrorDescription(numResult)
        ctlResponse.Text = strResponse
    End Sub
End Class
