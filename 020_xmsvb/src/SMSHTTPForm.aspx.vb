' An ASP.NET page that sends one SMS through an HTTP gateway provider using the AXmsCtrl message,
' protocol and constants objects. On the first load it fills the form with defaults, including two
' URL templates built from a demo account and password read from a text file whose folder comes
' from a registry value. Each click of the send button copies the form fields into the message
' object and the protocol object, calls Send, and shows the numeric result, its description and
' the provider's raw reply. The three objects are fields of the page, so they are created anew for
' each request, and only the values the form posts back carry over between requests.
Imports Microsoft.Win32
Imports AXmsCtrl
Imports System.IO
Imports System.Web

Public Class SmsHttpForm
    Inherits System.Web.UI.Page

    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlTemplateText As System.Web.UI.WebControls.TextBox
    Protected WithEvents HyperLink1 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents ctlSendMessage As System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlMSG As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlRecipient As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlUnicode As System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label12 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlSender As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label11 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlResponse As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlErrorResponse As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label8 As System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlSuccessResponse As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlTemplateUnicode As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlServerPort As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlServer As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label9 As System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Because each request builds a new page, these objects start fresh every time, and the send
    ''' handler still clears and reassigns all their settings before sending.
    ''' </summary>
    Dim objHttpProtocol As SmsProtocolHttp = New SmsProtocolHttpClass
    Dim objSmsMessage As SmsMessage = New SmsMessageClass
    Dim objConstants As SmsConstants = New SmsConstantsClass

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults are set only on the first request, so a postback keeps whatever the user typed
        ' into the fields.
        If IsPostBack = False Then

            Dim strAccount As String = ""
            Dim strPassword As String = ""

            ctlInfo.Text = "Build: " & objHttpProtocol.Build() & "; Module: " & objHttpProtocol.Module()

            'Get Demo Account and Password
            GetSmsDemoAccountInfo(strAccount, strPassword)

            ctlServer.Text = "post.smsgateway.example"
            ctlServerPort.Text = "8080"
            ctlTemplateText.Text = "/sendsms/default.asp?username=" & strAccount & "&password=" & strPassword & "&text=%MESSAGEDATA%&to=%MESSAGERECIPIENT%&from=%MESSAGESENDER%"
            ' This is the same as the text template with unicode=1 appended. Both templates are
            ' handed to the protocol object together with the message Format chosen from the
            ' checkbox.
            ctlTemplateUnicode.Text = "/sendsms/default.asp?username=" & strAccount & "&password=" & strPassword & "&text=%MESSAGEDATA%&to=%MESSAGERECIPIENT%&from=%MESSAGESENDER%&unicode=1"
            ' These markers are copied to the protocol object's success and error response
            ' properties on each send.
            ctlSuccessResponse.Text = "id:"
            ctlErrorResponse.Text = "ERR"
            ctlSender.Text = "+31600000000"
            ctlRecipient.Text = "[Recipient]"
            ctlMSG.Text = "[Message]"
            ctlResult.Text = "n/a"
            ctlResponse.Text = "n/a"
        End If
    End Sub

    ''' <summary>
    ''' Formats the result as code, colon, then description. For example, a result of 5 shows "5: "
    ''' followed by whatever GetErrorDescription returns for 5.
    ''' </summary>
    Private Sub UpdateResult(ByVal numResult As Integer, ByVal strLastResponse As String)

        ctlResult.Text = numResult.ToString() & ": " & objHttpProtocol.GetErrorDescription(numResult)
        ctlResponse.Text = strLastResponse
    End Sub

    Protected Sub ctlSendMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSendMessage.Click

        'Assign the data for the message object
        objSmsMessage.Clear()
        objSmsMessage.Sender = ctlSender.Text

        ' The Unicode checkbox alone decides which format constant the message carries.
        If ctlUnicode.Checked Then
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_UNICODE
        Else
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_TEXT
        End If
        objSmsMessage.Data = ctlMSG.Text
        objSmsMessage.Recipient = ctlRecipient.Text

        'Clear previous settings
        objHttpProtocol.Clear()

        'Assign parameters of the device to the protocol object
        objHttpProtocol.ProviderHost = ctlServer.Text
        ' Int32.Parse throws if the port box does not hold a whole number, and that happens before
        ' Send, so no result is shown for that click.
        objHttpProtocol.ProviderPort = Int32.Parse(ctlServerPort.Text.ToString())
        objHttpProtocol.URLText = ctlTemplateText.Text
        objHttpProtocol.URLUnicode = ctlTemplateUnicode.Text

        objHttpProtocol.ProviderSuccessResponse = ctlSuccessResponse.Text
        objHttpProtocol.ProviderErrorResponse = ctlErrorResponse.Text

        ' Send's outcome is not taken from a return value here. It is read afterwards from
        ' LastError and ProviderResponse.
        objHttpProtocol.Send(objSmsMessage)

        UpdateResult(objHttpProtocol.LastError, objHttpProtocol.ProviderResponse)

    End Sub

    'This routine reads the demo account info from a file, if available.
    Private Function GetSmsDemoAccountInfo(ByRef strGwAccount As Object, ByRef strGwPassword As Object) As Boolean
        Dim objReg As RegistryKey
        Dim strInstallRoot As String
        Dim strPathToInfoFile As String
        Dim sr As StreamReader

        'Get the install directory via the registry key so the info file 
        'can be found regardsless to where SMS TOolkit is installed 
        'on the user's machine
        objReg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\BradeNor\\SMS and MMS Toolkit", False)
        strInstallRoot = (objReg.GetValue("InstallRoot")).ToString()
        objReg.Close()

        strPathToInfoFile = strInstallRoot + "\\Utilities\\bradenor-labs.txt"

        ' When the file is absent the function returns False and leaves both ByRef arguments as
        ' the caller passed them.
        If File.Exists(strPathToInfoFile) = False Then
            GetSmsDemoAccountInfo = False
            Exit Function
        End If

        'Read the first 3 lines; [0], [1] and [2]; from the file 
        'line [0] is the header; the account is in line [1] and the password is in line [2]
        sr = File.OpenText(strPathToInfoFile)

        sr.ReadLine()
        ' ReadLine returns Nothing at end of file, so a file with fewer than three lines leaves
        ' the missing account or password as Nothing.
        strGwAccount = sr.ReadLine()
        strGwPassword = sr.ReadLine()
        sr.Close()

        ' True is returned only on this path, after the file existed and its lines were read.
        GetSmsDemoAccountInfo = True

    End Function
End Class
