' A Windows form that sends one SMS message through an HTTP provider and loads or saves that
' provider's connection settings. A single shared protocol object is cleared and refilled from the
' text boxes before each save or send, and LoadConfigFromFile copies its values back into the
' boxes after a load. On load the form blanks the provider fields, then reads a default connection
' file from a provider folder found through the registry. Each load, save and send reports through
' UpdateResult, which shows the error code, its description and any provider response.
Imports System.IO
Imports Microsoft.Win32

Imports AXmsCtrl

Namespace Demo
Public Class SmsHttpForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' These component objects live as long as the form; Clear is called on them before each reuse
    ''' so values from an earlier load, save or send do not carry over.
    ''' </summary>
    Private objHttpProtocol As New AXmsCtrl.SmsProtocolHttp
    Private objSmsMessage As New AXmsCtrl.SmsMessage
    Private objConstants As New AXmsCtrl.SmsConstants

    Private Sub SmsHttpForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Blanked first because LoadConfigFromFile returns before filling these boxes when loading
        ' the default file fails, leaving them empty.
        ctlHost.Text = ""
        ctlHostPort.Text = ""
        ctlURLText.Text = ""
        ctlURLUnicode.Text = ""
        ctlSuccessResponse.Text = ""
        ctlErrorResponse.Text = ""

        ctlRecipient.Text = "<Enter the recipients phone number>"
        ctlSender.Text = "+31612345678"
        ctlMessageType.Items.Clear()
        ctlMessageType.Items.Add("Text")
        ctlMessageType.Items.Add("Unicode")
        ' Index 0 is Text and 1 is Unicode; ctlSend_Click relies on this order to choose the
        ' message format.
        ctlMessageType.SelectedIndex = 0
        ctlMessage.Text = "Hello, world!"

        ' GetTempPath ends with a directory separator, so plain concatenation yields a valid file
        ' path.
        ctlLogFile.Text = Path.GetTempPath() & "HttpPostLog.txt"

        LoadConfigFromFile(GetProvidersDirectory() & "\Sms\Http\activexperts.http")

    End Sub

    Private Sub ctlLoadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLoadConfig.Click

        Dim strCfgDir As String
        Dim dlgLoad As OpenFileDialog

        strCfgDir = GetProvidersDirectory()
        strCfgDir += "\Sms\Http\"

        dlgLoad = New OpenFileDialog
        dlgLoad.Title = "Open"
        dlgLoad.InitialDirectory = strCfgDir
        dlgLoad.Filter = "HTTP Connection Files (*.http)|*.http|All files (*.*)|*.*"
        dlgLoad.FilterIndex = 1
        dlgLoad.RestoreDirectory = True

        If Not (dlgLoad.ShowDialog() = DialogResult.OK) Then Exit Sub

        LoadConfigFromFile(dlgLoad.FileName)

    End Sub

    Private Sub ctlSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSaveConfig.Click

        Dim strCfgDir As String
        Dim dlgSave As SaveFileDialog

        strCfgDir = GetProvidersDirectory()
        strCfgDir += "\Sms\Http\"

        ' Settings are copied into the protocol object before the dialog opens, so
        ' ProviderSaveConfig writes the current text box values, not those of the last loaded
        ' file.
        objHttpProtocol.Clear()
        objHttpProtocol.ProviderHost = ctlHost.Text
        objHttpProtocol.ProviderPort = Integer.Parse(ctlHostPort.Text.ToString())
        objHttpProtocol.URLText = ctlURLText.Text
        objHttpProtocol.URLUnicode = ctlURLUnicode.Text
        objHttpProtocol.ProviderSuccessResponse = ctlSuccessResponse.Text
        objHttpProtocol.ProviderErrorResponse = ctlErrorResponse.Text

        dlgSave = New SaveFileDialog

        dlgSave.Title = "Save"
        dlgSave.InitialDirectory = strCfgDir
        dlgSave.Filter = "HTTP Connection Files (*.http)|*.http|All files (*.*)|*.*"
        dlgSave.FilterIndex = 1
        dlgSave.RestoreDirectory = True

        If Not (dlgSave.ShowDialog() = DialogResult.OK) Then Exit Sub

        objHttpProtocol.ProviderSaveConfig(dlgSave.FileName)

        ' The response is empty because saving involves no reply from a provider.
        UpdateResult(objHttpProtocol.LastError, "")

        If objHttpProtocol.LastError <> 0 Then Exit Sub

    End Sub

    Private Sub ctlSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSend.Click

        Dim numPort As Integer
        ' TryParse rejects empty or non-numeric text and the check rejects zero or negatives, so
        ' the later Integer.Parse on the same text cannot fail; "80" passes, while "0" or "abc"
        ' show the message and nothing is sent.
        If Not Integer.TryParse(ctlHostPort.Text, numPort) OrElse numPort <= 0 Then
            MessageBox.Show("Positive port number required.")
            Exit Sub
        End If

        objSmsMessage.Clear()

        ' Only index 1 selects Unicode; any other index, including no selection, falls back to
        ' text.
        If ctlMessageType.SelectedIndex = 1 Then
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_UNICODE
        Else
            objSmsMessage.Format = objConstants.asMESSAGEFORMAT_TEXT
        End If

        objSmsMessage.Data = ctlMessage.Text
        objSmsMessage.Sender = ctlSender.Text
        objSmsMessage.Recipient = ctlRecipient.Text

        objHttpProtocol.Clear()
        objHttpProtocol.LogFile = ctlLogFile.Text
        objHttpProtocol.ProviderHost = ctlHost.Text
        objHttpProtocol.ProviderPort = Integer.Parse(ctlHostPort.Text.ToString())
        objHttpProtocol.URLText = ctlURLText.Text
        objHttpProtocol.URLUnicode = ctlURLUnicode.Text
        objHttpProtocol.ProviderSuccessResponse = ctlSuccessResponse.Text
        objHttpProtocol.ProviderErrorResponse = ctlErrorResponse.Text

        ' Send runs on the UI thread and returns before LastError is read, so the wait cursor
        ' covers the whole exchange with the provider.
        Cursor.Current = Cursors.WaitCursor
        objHttpProtocol.Send(objSmsMessage)
        ' The provider's raw reply is shown beside the result code so it can be compared with the
        ' configured success and error responses.
        UpdateResult(objHttpProtocol.LastError, objHttpProtocol.ProviderResponse)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ctlView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlView.Click

        ' Nothing happens when the log does not exist yet, for example before the first send;
        ' otherwise the file opens in the program associated with its extension.
        If Not File.Exists(ctlLogFile.Text) Then Exit Sub
        Process.Start(ctlLogFile.Text)

    End Sub

    ''' <summary>
    ''' Reads InstallRoot from a read-only HKLM key and appends \Providers; callers add a further
    ''' subpath such as \Sms\Http\.
    ''' </summary>
    Private Function GetProvidersDirectory() As Object

        Dim objSubKey As RegistryKey
        Dim objValue As Object

        objSubKey = Registry.LocalMachine.OpenSubKey("Software\ActiveXperts\SMS and MMS Toolkit", False)

        objValue = objSubKey.GetValue("InstallRoot") & "\Providers"

        objSubKey.Close()

        Return objValue

    End Function

    ''' <summary>
    ''' Copies values into the text boxes only when LastError is 0; on failure the boxes keep their
    ''' previous contents.
    ''' </summary>
    Private Sub LoadConfigFromFile(ByVal strCfgFile As String)

        objHttpProtocol.Clear()
        objHttpProtocol.ProviderLoadConfig(strCfgFile)

        UpdateResult(objHttpProtocol.LastError, "")

        If objHttpProtocol.LastError <> 0 Then Exit Sub

        ctlHost.Text = objHttpProtocol.ProviderHost
        ' ProviderPort is assigned to Text through Visual Basic's implicit conversion to string.
        ctlHostPort.Text = objHttpProtocol.ProviderPort
        ctlURLText.Text = objHttpProtocol.URLText
        ctlURLUnicode.Text = objHttpProtocol.URLUnicode
        ctlSuccessResponse.Text = objHttpProtocol.ProviderSuccessResponse
        ctlErrorResponse.Text = objHttpProtocol.ProviderErrorResponse

    End Sub

    Private Sub UpdateResult(ByVal numResult As Integer, ByVal strLastResponse As String)

        ' Formats the code, a colon, then the component's own description of that code.
        ctlResult.Text = numResult.ToString() + ": " + objHttpProtocol.GetErrorDescription(numResult)
        ctlLastResponse.Text = strLastResponse

    End Sub

End Class
End Namespace
