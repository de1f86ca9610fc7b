' A modal dialog for editing SMPP connection settings: the caller fills the public fields, shows
' the form, and reads the fields back after an OK result. On load, each field is pushed into its
' control. The interface version is mapped from 33, 34 or 50 to a combo position, and the other
' numeric fields are used directly as list indexes. On OK, the controls are copied back into the
' same fields with the reverse mapping. Cancel leaves every field as it was before the dialog
' opened.
Namespace Demo
Public Class SmsSmppAdvancedForm
    Public strAdvSystemType As String
    Public strAdvAddressRange As String
    Public strAdvSourceAddress As String

    ''' <summary>
    ''' Holds 33, 34 or 50. Any other value is shown as the first entry, so pressing OK turns it
    ''' into 33.
    ''' </summary>
    Public numAdvSystemVersion As Integer
    Public numAdvServerTimeout As Integer
    Public numAdvServerKeepAlive As Integer
    Public numAdvMaxThroughput As Integer
    ''' <summary>
    ''' A zero-based position in the nine-entry character-set list built on load, so it must be 0 to
    ''' 8.
    ''' </summary>
    Public numAdvCharSet As Integer

    ''' <summary>
    ''' The TON and NPI fields are list positions, and each position equals the number printed at
    ''' the start of its label.
    ''' </summary>
    Public numAdvSourceTON As Integer
    Public numAdvSourceNPI As Integer
    Public numAdvDestinationTON As Integer
    Public numAdvDestinationNPI As Integer

    Private Sub SmsSmppAdvancedForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Initialize "Interface Version" combo
        ctlInterfaceVersion.Items.Clear()
        ctlInterfaceVersion.Items.Add("v 3.3")
        ctlInterfaceVersion.Items.Add("v 3.4")
        ctlInterfaceVersion.Items.Add("v 5.0")
        ' For example, a stored value of 34 selects index 1, "v 3.4". An unrecognised value such
        ' as 40 falls through to index 0.
        If numAdvSystemVersion = 33 Then
            ctlInterfaceVersion.SelectedIndex = 0
        ElseIf numAdvSystemVersion = 34 Then
            ctlInterfaceVersion.SelectedIndex = 1
        ElseIf numAdvSystemVersion = 50 Then
            ctlInterfaceVersion.SelectedIndex = 2
        Else
            ctlInterfaceVersion.SelectedIndex = 0
        End If

        ' Initialize Server Timeout textbox
        ctlServerTimeout.Text = numAdvServerTimeout.ToString()

        ' Initialize Server Keep Alive textbox
        ctlServerKeepAlive.Text = numAdvServerKeepAlive.ToString()

        ' Initialize Max Throughput textbox
        ctlMaxThroughput.Text = numAdvMaxThroughput.ToString()

        ' Initialize System Type textbox
        ctlSystemType.Text = strAdvSystemType

        ' Initialize "Character set" combo
        ctlCharacterSet.Items.Clear()
        ctlCharacterSet.Items.Add("SMSC Default")
        ctlCharacterSet.Items.Add("GSM (IA5)")
        ctlCharacterSet.Items.Add("ASCII")
        ctlCharacterSet.Items.Add("Latin (8859-1)")
        ctlCharacterSet.Items.Add("JIS")
        ctlCharacterSet.Items.Add("Cyrillic")
        ctlCharacterSet.Items.Add("Hebrew")
        ctlCharacterSet.Items.Add("Japanese")
        ctlCharacterSet.Items.Add("Greek")
        ' ComboBox.SelectedIndex accepts only -1 (no selection) or a valid position. Any other
        ' value makes this assignment throw, so the field must be in range before the form loads.
        ctlCharacterSet.SelectedIndex = numAdvCharSet

        ' Initialize Address Range and Source Address controls
        ctlAddressRange.Text = strAdvAddressRange
        ctlSourceAddress.Text = strAdvSourceAddress

        ' Initialize Source TON control
        ctlSourceTON.Items.Clear()
        ctlSourceTON.Items.Add("0 - Default")
        ctlSourceTON.Items.Add("1 - International Number")
        ctlSourceTON.Items.Add("2 - National Number")
        ctlSourceTON.Items.Add("3 - Network Specific Number")
        ctlSourceTON.Items.Add("4 - Subscriber Number")
        ctlSourceTON.Items.Add("5 - Alphanumeric Number")
        ctlSourceTON.Items.Add("6 - Abbreviated Number")
        ctlSourceTON.Items.Add("7 - Reserved Number")
        ' Because the index matches the label's number, a stored TON of 1 selects "1 -
        ' International Number".
        ctlSourceTON.SelectedIndex = numAdvSourceTON

        ' Initialize Destination TON control
        ctlDestinationTON.Items.Clear()
        ctlDestinationTON.Items.Add("0 - Default")
        ctlDestinationTON.Items.Add("1 - International Number")
        ctlDestinationTON.Items.Add("2 - National Number")
        ctlDestinationTON.Items.Add("3 - Network Specific Number")
        ctlDestinationTON.Items.Add("4 - Subscriber Number")
        ctlDestinationTON.Items.Add("5 - Alphanumeric Number")
        ctlDestinationTON.Items.Add("6 - Abbreviated Number")
        ctlDestinationTON.Items.Add("7 - Reserved Number")
        ctlDestinationTON.SelectedIndex = numAdvDestinationTON

        ' Initialize Source NPI control
        ctlSourceNPI.Items.Clear()
        ctlSourceNPI.Items.Add("0 - Default")
        ctlSourceNPI.Items.Add("1 - ISDN / Telephone")
        ctlSourceNPI.Items.Add("2 - Reserved")
        ctlSourceNPI.Items.Add("3 - Data")
        ctlSourceNPI.Items.Add("4 - Telex")
        ctlSourceNPI.Items.Add("5 - Reserved")
        ctlSourceNPI.Items.Add("6 - Land Mobile")
        ctlSourceNPI.Items.Add("7 - Reserved")
        ctlSourceNPI.Items.Add("8 - National")
        ctlSourceNPI.Items.Add("9 - Private")
        ' Both NPI lists have ten entries, so the NPI fields must be 0 to 9, unlike the TON
        ' fields, which run 0 to 7.
        ctlSourceNPI.SelectedIndex = numAdvSourceNPI

        ' Initialize Destination NPI control
        ctlDestinationNPI.Items.Clear()
        ctlDestinationNPI.Items.Add("0 - Default")
        ctlDestinationNPI.Items.Add("1 - ISDN / Telephone")
        ctlDestinationNPI.Items.Add("2 - Reserved")
        ctlDestinationNPI.Items.Add("3 - Data")
        ctlDestinationNPI.Items.Add("4 - Telex")
        ctlDestinationNPI.Items.Add("5 - Reserved")
        ctlDestinationNPI.Items.Add("6 - Land Mobile")
        ctlDestinationNPI.Items.Add("7 - Reserved")
        ctlDestinationNPI.Items.Add("8 - National")
        ctlDestinationNPI.Items.Add("9 - Private")
        ctlDestinationNPI.SelectedIndex = numAdvDestinationNPI

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Copy the settings from the controls to the variables
        If ctlInterfaceVersion.SelectedIndex = 0 Then
            numAdvSystemVersion = 33
        ElseIf ctlInterfaceVersion.SelectedIndex = 1 Then
            numAdvSystemVersion = 34
        ElseIf ctlInterfaceVersion.SelectedIndex = 2 Then
            numAdvSystemVersion = 50
        Else
            numAdvSystemVersion = 33
        End If


        ' Integer.Parse throws on empty or non-numeric text. The handler then stops before the
        ' remaining fields and DialogResult are set, but numAdvSystemVersion has already been
        ' overwritten.
        numAdvServerTimeout = Integer.Parse(ctlServerTimeout.Text)
        numAdvServerKeepAlive = Integer.Parse(ctlServerKeepAlive.Text)
        numAdvMaxThroughput = Integer.Parse(ctlMaxThroughput.Text)
        strAdvSystemType = ctlSystemType.Text
        ' The list fields store positions exactly as loaded, so a value read here loads back to
        ' the same entry next time.
        numAdvCharSet = ctlCharacterSet.SelectedIndex
        strAdvAddressRange = ctlAddressRange.Text
        strAdvSourceAddress = ctlSourceAddress.Text
        numAdvSourceTON = ctlSourceTON.SelectedIndex
        numAdvSourceNPI = ctlSourceNPI.SelectedIndex
        numAdvDestinationTON = ctlDestinationTON.SelectedIndex
        numAdvDestinationNPI = ctlDestinationNPI.SelectedIndex

        ' This is the value ShowDialog returns, and it tells the caller the fields now hold the
        ' edited settings.
        DialogResult = System.Windows.Forms.DialogResult.OK

        Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The fields are not written here, so the caller still sees the values it passed in.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
End Class
End Namespace
