' A Windows Forms screen that sends one multimedia message through a selected device using a
' single shared objMm1Protocol instance. Each handler copies the form's provider fields and log
' file onto that object, calls one protocol operation, and then passes LastError and
' ProviderResponse to UpdateResult for display. Provider settings can be loaded from or saved to
' configuration files. Sending runs Connect, Send and Disconnect in that order. Because the
' protocol object is a field, values set by one handler stay on it for the next.
Imports System.IO
Imports Microsoft.Win32
Imports AXmsCtrl

Namespace Demo
Public Class MmsMm1Form
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ' SMS and MMS Toolkit objects
    Dim objMm1Protocol As New MmsProtocolMm1
    ''' <summary>
    ''' Supplies the recipient-type constant used when building the message in ctlSend_Click.
    ''' </summary>
    Dim objMmsConstants As New MmsConstants
    ''' <summary>
    ''' One dialog instance is reused, so its strPincode still holds the last entered value when it
    ''' is shown again.
    ''' </summary>
    Dim objPincodeForm As New PincodeForm()

    ''' <summary>
    ''' Fills the device list by index from 0 to GetDeviceCount() - 1. With a count of 0 the loop
    ''' never runs and no device is selected.
    ''' </summary>
    Private Sub MmsMm1Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Add available devices to combobox
        Dim iNumberOfDevices As Integer
        Dim strDevice As String
        Dim i As Integer

        ctlDevices.Items.Clear()
        iNumberOfDevices = objMm1Protocol.GetDeviceCount()
        ' For example, with 3 devices i takes the values 0, 1 and 2.
        For i = 0 To iNumberOfDevices - 1 Step 1
            strDevice = objMm1Protocol.GetDevice(i)
            ctlDevices.Items.Add(strDevice)
        Next i

        ' Select 1st item, if list is not emtpy
        If ctlDevices.Items.Count > 0 Then ctlDevices.SelectedIndex = 0

        ' Update default fields
        ctlLogFile.Text = Path.GetTempPath & "Mm1Log.txt"
        ' These placeholder texts are sent exactly as shown unless the user replaces them.
        ctlRecipient.Text = "<Recipients mobile number>"
        ctlBody.Text = "<Type your message here>"

    End Sub


    ''' <summary>
    ''' Or evaluates both conditions, so a cancelled dialog or an empty pincode ends the handler.
    ''' Device and LogFile are set before EnterPin so that the call uses them.
    ''' </summary>
    Private Sub ctlPincode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlPincode.Click
        ' Show pincode form
        If objPincodeForm.ShowDialog() <> DialogResult.OK Or objPincodeForm.strPincode = "" Then Exit Sub

        ' Set parameters
        objMm1Protocol.Device = ctlDevices.SelectedItem.ToString()
        objMm1Protocol.LogFile = ctlLogFile.Text

        ' change cursor
        Cursor.Current = Cursors.WaitCursor

        ' Enter Pincode
        objMm1Protocol.EnterPin(objPincodeForm.strPincode)

        ' Get result
        UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)

        ' restore cursor
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ctlLoadCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLoadCfg.Click
        ' Show open file dialog
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Title = "Open"
        ' If InstallRoot is C:\Kit, the dialog opens in C:\Kit\Providers\Mms\Mm1.
        openFileDialog.InitialDirectory = GetProvidersDirectory() & "\Mms\Mm1"
        openFileDialog.Filter = "MM1 Provider Files (*.mm1)|*.mm1|All files (*.*)|*.*"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = True

        'If OK, load file
        If openFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Set parameters
        LoadProviderConfigFromFile(openFileDialog.FileName)
    End Sub


    ''' <summary>
    ''' The protocol object is cleared and refilled from the text boxes before the dialog is shown,
    ''' so it holds the form's values even if the user cancels. LogFile is set only after OK.
    ''' </summary>
    Private Sub ctlSaveCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSaveCfg.Click
        Dim SaveFileDialog As New SaveFileDialog

        ' Set parameters
        objMm1Protocol.Clear()
        objMm1Protocol.ProviderMMSC = ctlServerAddress.Text
        objMm1Protocol.ProviderAPN = ctlServerAPN.Text
        objMm1Protocol.ProviderWAPGateway = ctlServerGateway.Text
        objMm1Protocol.ProviderAPNAccount = ctlServerLogin.Text
        objMm1Protocol.ProviderAPNPassword = ctlServerPassword.Text

        ' Show save file dialog
        SaveFileDialog.Title = "Save"
        SaveFileDialog.InitialDirectory = GetProvidersDirectory() & "\Mms\Mm1\"
        SaveFileDialog.Filter = "MM1 Provider Files (*.mm1)|*.mm1|All files (*.*)|*.*"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True

        ' If OK, save file
        If SaveFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Set parameters
        objMm1Protocol.LogFile = ctlLogFile.Text

        ' Save provider configuration
        objMm1Protocol.ProviderSaveConfig(SaveFileDialog.FileName)

        ' Get result
        UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)
    End Sub


    Private Sub ctlBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlBrowse.Click
        ' Show open file dialog
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Title = "Open"
        openFileDialog.InitialDirectory = "c:\"
        ' The pattern * matches every file name.
        openFileDialog.Filter = "All Multimedia Files|*"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = True

        'If ok, set attachment
        If openFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Set attachment
        ctlAttachment.Text = openFileDialog.FileName
    End Sub

    ''' <summary>
    ''' Builds one slide containing the body text and the attachment, plus one To recipient. All
    ''' provider settings are copied from the form on every send, so edits take effect without
    ''' reloading a configuration.
    ''' </summary>
    Private Sub ctlSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSend.Click
        ' declare objects
        Dim objSlide As MmsSlide
        Dim objMessage As MmsMessage

        ' Create new slide
        objSlide = New MmsSlide

        ' Create new message
        objMessage = New MmsMessage

        ' Add text
        objSlide.Clear()
        objSlide.AddText(ctlBody.Text)

        ' Add attachment
        objSlide.AddAttachment(ctlAttachment.Text, 0)

        ' Initialize MMS title
        objMessage.Clear()
        objMessage.AddRecipient(ctlRecipient.Text, objMmsConstants.asMMS_RECIPIENT_TO)
        objMessage.From = ctlSender.Text
        objMessage.Subject = ctlSubject.Text

        ' Add slide, to MMS
        objMessage.AddSlide(objSlide)

        ' Set parameters
        objMm1Protocol.Device = ctlDevices.Text
        objMm1Protocol.ProviderMMSC = ctlServerAddress.Text
        objMm1Protocol.ProviderAPN = ctlServerAPN.Text
        objMm1Protocol.ProviderAPNAccount = ctlServerLogin.Text
        objMm1Protocol.ProviderAPNPassword = ctlServerPassword.Text
        objMm1Protocol.ProviderWAPGateway = ctlServerGateway.Text
        objMm1Protocol.LogFile = ctlLogFile.Text

        ' change cursor
        Cursor.Current = Cursors.WaitCursor

        ' Connect
        objMm1Protocol.Connect()
        UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)

        ' If not connected, leave function
        If objMm1Protocol.LastError <> 0 Then
            ' restore cursor
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Send MMS
        objMm1Protocol.Send(objMessage)
        ' The result shown is Send's. Disconnect runs afterwards, but its result is never
        ' displayed.
        UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)

        ' Disconnect
        objMm1Protocol.Disconnect()

        ' restore cursor
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ctlView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlView.Click
        ' Launch logfile
        If File.Exists(ctlLogFile.Text) Then Process.Start(ctlLogFile.Text)
    End Sub

    Private Sub LinkProviders_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkProviders.LinkClicked
    End Sub

#Region " Utility functions "

    ''' <summary>
    ''' Clear runs first so that values from an earlier configuration cannot carry over. When
    ''' loading fails, the text boxes keep their current contents.
    ''' </summary>
    Private Sub LoadProviderConfigFromFile(ByVal strFilename)

        ' clear data
        objMm1Protocol.Clear()

        ' Set parameters
        objMm1Protocol.LogFile = ctlLogFile.Text

        ' Load provider configuration
        objMm1Protocol.ProviderLoadConfig(strFilename)

        ' Get result
        UpdateResult(objMm1Protocol.LastError, objMm1Protocol.ProviderResponse)
        If objMm1Protocol.LastError <> 0 Then Exit Sub

        ' set parameters
        ctlServerAddress.Text = objMm1Protocol.ProviderMMSC
        ctlServerAPN.Text = objMm1Protocol.ProviderAPN
        ctlServerGateway.Text = objMm1Protocol.ProviderWAPGateway
        ctlServerLogin.Text = objMm1Protocol.ProviderAPNAccount
        ctlServerPassword.Text = objMm1Protocol.ProviderAPNPassword
    End Sub

    ''' <summary>
    ''' Both parameters are untyped. A result of 5 is shown as "5: " followed by the description
    ''' that GetErrorDescription returns for 5.
    ''' </summary>
    Private Sub UpdateResult(ByVal numResult, ByVal strResponse)
        ctlResult.Text = numResult.ToString() & ": " & objMm1Protocol.GetErrorDescription(numResult)
        ctlResponse.Text = strResponse
    End Sub


    ''' <summary>
    ''' Reads InstallRoot read-only from the toolkit's key under HKEY_LOCAL_MACHINE and appends
    ''' \Providers. With no As clause, the function returns Object.
    ''' </summary>
    Private Function GetProvidersDirectory()
        ' Open registry key
        Dim registryKey As RegistryKey
        registryKey = Registry.LocalMachine.OpenSubKey("Software\ActiveXperts\SMS and MMS Toolkit", False)
        GetProvidersDirectory = registryKey.GetValue("InstallRoot") & "\Providers"
        registryKey.Close()
    End Function

#End Region


End Class
End Namespace
