' Composes an MMS and sends it through an MM7 provider, and saves or loads the provider settings
' as .mm7 files. Sending, saving and loading all reset the one shared protocol object with Clear
' and then fill it from the form's controls, or fill the controls from it. The combo boxes hold
' their selected positions, not their texts, so the order in which Load adds items is what the
' protocol object and the saved files see. Every operation ends by showing the protocol's
' LastError code with its description.
Namespace Demo
Public Class MmsMm7Form

    ''' <summary>
    ''' Shared by send, save and load, and each of them calls Clear first so that settings do not
    ''' carry over from one operation to the next.
    ''' </summary>
    Private objMm7Protocol As New AXmsCtrl.MmsProtocolMm7()
    ''' <summary>
    ''' Only used to get the recipient-type constant when the recipient is added.
    ''' </summary>
    Private objMmsConstants As New AXmsCtrl.MmsConstants()

    Private Sub MmsMm7Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fill combo boxes with resp. constants
        ctlVariation.Items.Clear()
        ' Only the item position matters: SelectedIndex is passed as the variation number, so
        ' inserting or reordering entries changes what is sent and what saved files mean.
        ctlVariation.Items.Add("3GPP")
        ctlVariation.Items.Add("Ericsson")
        ctlVariation.Items.Add("PAP")
        ctlVariation.SelectedIndex = 0

        ctlScheme.Items.Clear()
        ' The schema is likewise stored by position, so index 0 here is the first entry below.
        ctlScheme.Items.Add("REL-5-MM7-1-0")
        ctlScheme.Items.Add("REL-5-MM7-1-1")
        ctlScheme.Items.Add("REL-5-MM7-1-2")
        ctlScheme.Items.Add("REL-5-MM7-1-3")
        ctlScheme.Items.Add("REL-5-MM7-1-4")
        ctlScheme.Items.Add("REL-5-MM7-1-5")
        ctlScheme.Items.Add("REL-6-MM7-1-0")
        ctlScheme.Items.Add("REL-6-MM7-1-1")
        ctlScheme.Items.Add("REL-6-MM7-1-2")
        ctlScheme.Items.Add("REL-6-MM7-1-3")
        ctlScheme.SelectedIndex = 0

        ctlVersion.Items.Clear()
        ' Version is passed by index as well, so 5.2.0 is 0 and 6.7.0 is 17.
        ctlVersion.Items.Add("5.2.0")
        ctlVersion.Items.Add("5.3.0")
        ctlVersion.Items.Add("5.4.0")
        ctlVersion.Items.Add("5.5.0")
        ctlVersion.Items.Add("5.6.0")
        ctlVersion.Items.Add("5.7.0")
        ctlVersion.Items.Add("5.8.0")
        ctlVersion.Items.Add("5.9.0")
        ctlVersion.Items.Add("5.10.0")
        ctlVersion.Items.Add("5.11.0")
        ctlVersion.Items.Add("6.0.0")
        ctlVersion.Items.Add("6.1.0")
        ctlVersion.Items.Add("6.2.0")
        ctlVersion.Items.Add("6.3.0")
        ctlVersion.Items.Add("6.4.0")
        ctlVersion.Items.Add("6.5.0")
        ctlVersion.Items.Add("6.6.0")
        ctlVersion.Items.Add("6.7.0")
        ctlVersion.SelectedIndex = 0

        ' Set defaults
        ctlLogFile.Text = System.IO.Path.GetTempPath() & "Mm7Log.txt"
        ' These placeholder texts are sent unchanged if the user does not overwrite them.
        ctlRecipient.Text = "<Recipients mobile number>"
        ctlBody.Text = "<Type your message here>"
        ctlUseSSL.Checked = False
        ctlUseAuthentication.Checked = False
        ' With authentication unchecked, this disables the account and password boxes.
        UpdateControls()
    End Sub

    Private Sub ctlUseAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlUseAuthentication.CheckedChanged
        UpdateControls()
    End Sub

    Private Sub ctlLoadCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLoadCfg.Click

        Dim ofd As New OpenFileDialog()

        ofd.Title = "Open"
        ' The providers directory comes from the install root read from the registry.
        ofd.InitialDirectory = GetProvidersDirectory() & "\Mms\Mm7"
        ofd.Filter = "MM7 Provider Files (*.mm7)|*.mm7|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.RestoreDirectory = True
        If ofd.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        LoadProviderConfigFromFile(ofd.FileName)
    End Sub

    Private Sub ctlSaveCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSaveCfg.Click

        Dim sfd As New SaveFileDialog()

        ' Clear first, so that when authentication is off, account and password from an earlier
        ' load are not written to the file.
        objMm7Protocol.Clear()
        objMm7Protocol.ProviderURL() = ctlURL.Text
        If ctlUseAuthentication.Checked = True Then
            objMm7Protocol.ProviderWebAccount = ctlAccount.Text
            objMm7Protocol.ProviderWebPassword = ctlPassword.Text
        End If
        ' CInt(True) is -1 in VB and CInt(False) is 0, and loading treats any nonzero value as SSL
        ' on.
        objMm7Protocol.ProviderUseSSL = CInt(ctlUseSSL.Checked)
        objMm7Protocol.ProviderMM7Schema = ctlScheme.SelectedIndex
        objMm7Protocol.ProviderMM7Variation = ctlVariation.SelectedIndex
        objMm7Protocol.ProviderMM7Version = ctlVersion.SelectedIndex

        sfd.Title = "Save"
        sfd.InitialDirectory = GetProvidersDirectory() & "\Mms\Mm7\"
        sfd.Filter = "MM7 Provider Files (*.mm7)|*.mm7|All files (*.*)|*.*"
        sfd.FilterIndex = 1
        sfd.RestoreDirectory = True
        If sfd.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        ' Reached only after the dialog is confirmed, so Cancel leaves the object filled but
        ' writes nothing.
        objMm7Protocol.LogFile = ctlLogFile.Text
        objMm7Protocol.ProviderSaveConfig(sfd.FileName)
        UpdateResult(objMm7Protocol.LastError)
    End Sub

    Private Sub ctlBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlBrowse.Click

        Dim ofd As New OpenFileDialog()

        ' Assign relevant media file 
        ofd.Title = "Open"
        ofd.InitialDirectory = "c:\"
        ofd.Filter = "All Multimedia Files|*"
        ofd.FilterIndex = 1
        ofd.RestoreDirectory = True
        If ofd.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        ctlAttachment.Text = ofd.FileName
    End Sub

    Private Sub ctlSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlSend.Click

        Dim objSlide As New AXmsCtrl.MmsSlide()
        Dim objMessage As New AXmsCtrl.MmsMessage()

        Call objSlide.Clear()
        Call objSlide.AddText(ctlBody.Text)
        Call objSlide.AddAttachment(ctlAttachment.Text, 0)

        Call objMessage.Clear()
        ' Exactly one recipient is added, as a To address.
        Call objMessage.AddRecipient(ctlRecipient.Text, objMmsConstants.asMMS_RECIPIENT_TO)
        objMessage.From() = ctlSender.Text
        objMessage.Subject() = ctlSubject.Text
        Call objMessage.AddSlide(objSlide)

        ' The provider settings are read from the controls at send time, so unsaved edits take
        ' effect.
        Call objMm7Protocol.Clear()
        objMm7Protocol.ProviderURL() = ctlURL.Text
        If ctlUseAuthentication.Checked = True Then
            objMm7Protocol.ProviderWebAccount = ctlAccount.Text
            objMm7Protocol.ProviderWebPassword = ctlPassword.Text
        End If
        objMm7Protocol.ProviderUseSSL = CInt(ctlUseSSL.Checked)
        objMm7Protocol.ProviderMM7Schema = ctlScheme.SelectedIndex
        objMm7Protocol.ProviderMM7Variation = ctlVariation.SelectedIndex
        objMm7Protocol.ProviderMM7Version = ctlVersion.SelectedIndex
        objMm7Protocol.LogFile = ctlLogFile.Text
        ' Send runs synchronously on the UI thread, so the wait cursor stays until it returns.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        objMm7Protocol.Send(objMessage)
        UpdateResult(objMm7Protocol.LastError)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub ctlView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlView.Click
        ' Opens the log with its associated program only if the file exists, and does nothing
        ' otherwise.
        If (System.IO.File.Exists(ctlLogFile.Text)) Then
            Process.Start(ctlLogFile.Text)
        End If
    End Sub

    Private Sub LoadProviderConfigFromFile(ByVal strFilename)
        objMm7Protocol.Clear()
        objMm7Protocol.LogFile = ctlLogFile.Text
        ' Load errors are shown first, and a nonzero code then leaves all controls as they were.
        objMm7Protocol.ProviderLoadConfig(strFilename)
        UpdateResult(objMm7Protocol.LastError)
        If objMm7Protocol.LastError <> 0 Then
            Return
        End If

        ctlURL.Text = objMm7Protocol.ProviderURL()
        ctlAccount.Text = objMm7Protocol.ProviderWebAccount
        ctlPassword.Text = objMm7Protocol.ProviderWebPassword
        ' No separate flag is read: authentication counts as on exactly when the loaded account is
        ' non-empty.
        If ctlAccount.TextLength > 0 Then
            ctlUseAuthentication.Checked = True
        Else
            ctlUseAuthentication.Checked = False
        End If
        ' Any nonzero value is taken as SSL on, which matches the -1 written on save.
        If objMm7Protocol.ProviderUseSSL <> 0 Then
            ctlUseSSL.Checked = True
        Else
            ctlUseSSL.Checked = False
        End If
        ctlScheme.SelectedIndex = objMm7Protocol.ProviderMM7Schema()
        ctlVariation.SelectedIndex = objMm7Protocol.ProviderMM7Variation()
        ctlVersion.SelectedIndex = objMm7Protocol.ProviderMM7Version()

        ' Setting Checked to the value it already has raises no CheckedChanged, so the enabled
        ' state is synced here explicitly.
        UpdateControls()
    End Sub

    Private Sub UpdateResult(ByVal numResult)
        ' For example, code 0 shows as "0: " followed by the protocol's description for 0.
        ctlResult.Text = numResult.ToString() + ": " + objMm7Protocol.GetErrorDescription(numResult)
    End Sub

    Private Sub UpdateControls()
        ctlAccount.Enabled = ctlUseAuthentication.Checked
        ctlPassword.Enabled = ctlUseAuthentication.Checked
    End Sub

    ''' <summary>
    ''' Returns the install root with "\Providers" appended, and the file dialogs add "\Mms\Mm7" to
    ''' this result.
    ''' </summary>
    Private Function GetProvidersDirectory()
        Dim RK As Microsoft.Win32.RegistryKey

        RK = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\ActiveXperts\SMS and MMS Toolkit", False)
        GetProvidersDirectory = RK.GetValue("InstallRoot") & "\Providers"

        RK.Close()
    End Function

End Class
End Namespace
