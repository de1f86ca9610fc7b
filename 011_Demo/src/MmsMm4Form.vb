' Windows Forms screen that composes a one-slide MMS message and sends it through an MM4 provider
' object kept for the form's lifetime. Provider settings (host, domain, port, optional account and
' password) are copied from the text boxes into that shared protocol object before saving or
' sending. After a config file loads, they are copied back from it. After saving, loading or
' sending, UpdateResult reads LastError and shows the code with its description. The
' authentication checkbox decides whether the account fields can be edited and whether credentials
' are written on save.
Imports AXmsCtrl
Imports System.IO
Imports Microsoft.Win32

Namespace Demo
Public Class MmsMm4Form

    ' MMS protocol object
    Private objMm4Protocol As MmsProtocolMm4 = New MmsProtocolMm4Class()

    ' MMS constants
    Private objMmsConstants As MmsConstants = New MmsConstantsClass()

    ' Load form
    Private Sub MmsMm4Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Init
        ctlLogFile.Text = Path.GetTempPath & "Mm4Log.txt"

        ctlRecipient.Text = "<Recipients mobile number>"
        ctlBody.Text = "<Type your message here>"
        ' Setting Checked to a value it already has does not raise CheckedChanged, so
        ' UpdateControls is called explicitly below to put the account fields in the matching
        ' state.
        ctlAuthentication.Checked = False

        ' Update controls
        UpdateControls()

    End Sub

    ' Checkbox Authentication changed
    Private Sub ctlAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlAuthentication.CheckedChanged

        ' Update controls
        UpdateControls()

    End Sub

    ' Command Load Cfg
    Private Sub ctlLoadCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLoadCfg.Click

        ' Init
        Dim objDialog As OpenFileDialog = New OpenFileDialog

        ' Set open file dialog parameters
        objDialog.Title = "Open"
        ' GetProvidersDirectory returns the registry install root plus "\Providers", so a root of
        ' C:\Tools opens the dialog at C:\Tools\Providers\Mms\Mm4.
        objDialog.InitialDirectory = GetProvidersDirectory() & "\Mms\Mm4"
        objDialog.Filter = "MM4 Provider Files (*.mm4)|*.mm4|All files (*.*)|*.*"

        objDialog.FilterIndex = 1
        objDialog.RestoreDirectory = True

        ' Show open file dialog
        If objDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Load provider config from selected file
        LoadProviderConfigFromFile(objDialog.FileName)

    End Sub

    ' Command Save Cfg
    Private Sub ctlSaveCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSaveCfg.Click

        ' Init
        Dim objDialog As SaveFileDialog = New SaveFileDialog

        ' Set config
        objMm4Protocol.Clear()
        ' Clear runs first so that values from an earlier load or send are not carried into the
        ' saved file.
        objMm4Protocol.ProviderHost = ctlHost.Text
        objMm4Protocol.ProviderDomain = ctlDomain.Text
        ' Int32.Parse throws on a non-numeric port such as "25a", before the save dialog opens.
        objMm4Protocol.ProviderPort = Int32.Parse(ctlPort.Text)
        ' Credentials are copied only when authentication is checked, so an unchecked box keeps
        ' any typed account and password out of the saved configuration.
        If ctlAuthentication.Checked Then
            objMm4Protocol.ProviderAccount = ctlAccount.Text
            objMm4Protocol.ProviderPassword = ctlPassword.Text
        End If

        ' Set save file dialog parameters
        objDialog.Title = "Save"
        objDialog.InitialDirectory = GetProvidersDirectory() & "\Mms\Mm4\"
        objDialog.Filter = "MM4 Provider Files (*.mm4)|*.mm4|All files (*.*)|*.*"
        objDialog.FilterIndex = 1
        objDialog.RestoreDirectory = True

        ' Show save file dialog
        If objDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' The log path is set just before saving so that the save attempt is written to the file
        ' named in the log box.
        objMm4Protocol.LogFile = ctlLogFile.Text

        ' Save provider config to selected file
        objMm4Protocol.ProviderSaveConfig(objDialog.FileName)

        ' Show result
        UpdateResult(objMm4Protocol.LastError)

    End Sub

    ' Command Browse
    Private Sub ctlBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlBrowse.Click

        ' Init
        Dim objDialog As OpenFileDialog = New OpenFileDialog

        ' Set open file dialog parameters
        objDialog.Title = "Open"
        objDialog.InitialDirectory = "c:\"
        objDialog.Filter = "All Multimedia Files|*"
        objDialog.FilterIndex = 1
        objDialog.RestoreDirectory = True

        ' Show open file dialog
        If objDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Set attachment filename
        ctlAttachment.Text = objDialog.FileName

    End Sub

    ' Command Send
    Private Sub ctlSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSend.Click

        ' Init
        Dim objMmsSlide As MmsSlide = New MmsSlideClass()
        Dim objMmsMessage As MmsMessage = New MmsMessageClass()

        ' Compose slide 1
        objMmsSlide.Clear()
        ' The extra parentheses make VB pass the evaluated Text strings rather than the control
        ' properties themselves.
        objMmsSlide.AddText((ctlBody.Text))
        objMmsSlide.AddAttachment((ctlAttachment.Text))

        ' Set message properties
        objMmsMessage.Clear()
        ' A single recipient is added, marked as a To recipient through the constants object.
        objMmsMessage.AddRecipient((ctlRecipient.Text), objMmsConstants.asMMS_RECIPIENT_TO)
        objMmsMessage.From = (ctlSender.Text)
        objMmsMessage.Subject = (ctlSubject.Text)

        ' The slide is attached only after its text and attachment are in place.
        objMmsMessage.AddSlide(objMmsSlide)

        ' Set MM4 smsc settings
        objMm4Protocol.ProviderHost = ctlHost.Text
        objMm4Protocol.ProviderDomain = ctlDomain.Text
        ' Unlike the save handler, account and password are copied whatever the checkbox says, so
        ' the disabled boxes still send their loaded or typed values.
        objMm4Protocol.ProviderAccount = ctlAccount.Text
        objMm4Protocol.ProviderPassword = ctlPassword.Text
        ' A non-numeric port throws here, before any send is attempted.
        objMm4Protocol.ProviderPort = Int32.Parse(ctlPort.Text)
        objMm4Protocol.LogFile = ctlLogFile.Text

        ' Send MMS message
        Cursor.Current = Cursors.WaitCursor
        ' Send blocks the UI thread, so the wait cursor stays until the result is shown.
        objMm4Protocol.Send(objMmsMessage)
        UpdateResult(objMm4Protocol.LastError)
        Cursor.Current = Cursors.Default

    End Sub

    ' Command View
    Private Sub ctlView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlView.Click

        ' Open logfile
        If File.Exists(ctlLogFile.Text) Then System.Diagnostics.Process.Start(ctlLogFile.Text)

    End Sub

    ' Load provider Config from file
    Private Sub LoadProviderConfigFromFile(ByVal strFilename)

        ' Load provider config from file
        objMm4Protocol.Clear()
        ' The log path is set before loading so the load attempt is logged.
        objMm4Protocol.LogFile = ctlLogFile.Text
        objMm4Protocol.ProviderLoadConfig(strFilename)

        ' Show result
        UpdateResult(objMm4Protocol.LastError)
        ' Any nonzero LastError leaves the form fields unchanged; only a zero result copies the
        ' loaded settings into them.
        If Not objMm4Protocol.LastError = 0 Then Exit Sub

        ' Display config 
        ctlHost.Text = objMm4Protocol.ProviderHost
        ctlDomain.Text = objMm4Protocol.ProviderDomain
        ctlPort.Text = objMm4Protocol.ProviderPort.ToString()

        ctlAccount.Text = objMm4Protocol.ProviderAccount
        ctlPassword.Text = objMm4Protocol.ProviderPassword
        ' The checkbox follows whether the loaded account is non-empty; an empty account unchecks
        ' it and UpdateControls then disables both account fields.
        If (ctlAccount.TextLength > 0) Then
            ctlAuthentication.Checked = True
        Else
            ctlAuthentication.Checked = False
        End If

        ' Update controls
        UpdateControls()

    End Sub

    ' Update result
    Private Sub UpdateResult(ByVal numResult)

        ' Show result
        ctlResult.Text = numResult.ToString() & ": " & objMm4Protocol.GetErrorDescription(CInt(numResult))

    End Sub

    ' Get main providers directory from registry
    Private Function GetProvidersDirectory()

        Dim objRegistryKey As RegistryKey

        ' Open registry
        objRegistryKey = Registry.LocalMachine.OpenSubKey("Software\ActiveXperts\SMS and MMS Toolkit", False)

        ' With no As clause the function returns Object, and the install root string is joined
        ' with "\Providers" for the callers to extend.
        GetProvidersDirectory = objRegistryKey.GetValue("InstallRoot") & "\Providers"

        objRegistryKey.Close()

    End Function

    ' Update controls
    Private Sub UpdateControls()

        ' Runs on form load, on every checkbox change and after a config loads, so the account
        ' boxes track the checkbox.
        ctlAccount.Enabled = ctlAuthentication.Checked
        ctlPassword.Enabled = ctlAuthentication.Checked

    End Sub

End Class
End Namespace
