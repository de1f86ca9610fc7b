' Drives the VB WinForms demo forms in process. Shown creates and shows a form, Type sets the Text
' of named fields, Click presses a named button, and Find locates each control by name anywhere in
' the form. Each test then reads result boxes and list views and checks the files the receiving
' peers write. The GSM and MM1 tests first write marker and inbox files for the second modem so
' that the device starts unlocked and with one message. Each form is disposed by Using before the
' next form is shown.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>The forms of 011_Demo against the stand-ins of tests/peers.sh, each shown and worked as its user does.</summary>
Public Class DemoFormsTests

    ''' <summary>
    ''' The search is recursive because of the True argument, so it reaches controls nested in
    ''' panels or group boxes. Single throws when no control or more than one matches the name, and
    ''' CType throws on a wrong type, so a renamed control fails the test at once.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Setting Text through the base Control type lets one helper fill text boxes and combo boxes
    ''' alike. For example, the MM1 test picks its device this way.
    ''' </summary>
    Private Shared Sub Type(form As Form, ParamArray fields As (Name As String, Text As String)())
        For Each field In fields
            Find(Of Control)(form, field.Name).Text = field.Text
        Next
    End Sub

    ''' <summary>
    ''' PerformClick runs the button's Click handlers. DoEvents then processes any queued window
    ''' messages before the caller reads the result box.
    ''' </summary>
    Private Shared Sub Click(form As Form, button As String)
        Find(Of Button)(form, button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The constraint needs a Form type with a parameterless constructor. Showing the form and
    ''' pumping messages lets its Load work finish before the test reads prefilled fields.
    ''' </summary>
    Private Shared Function Shown(Of T As {Form, New})() As T
        Dim form As New T()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub SmppConnectsSendsAndSeesTheStatus()
        Using form = Shown(Of Demo.SmsSmppForm)()
            ' the default provider file of the install root points at the SMSC stand-in
            Assert.Equal("127.0.0.1", Find(Of TextBox)(form, "ctlServer").Text)
            Assert.Equal("smpptest", Find(Of TextBox)(form, "ctlSystemID").Text)
            ' Connect has to succeed before Send, and Disconnect comes last. The three result
            ' checks follow this same order.
            Click(form, "ctlConnect")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
            Dim text = "From the form " & Guid.NewGuid().ToString("N")
            Type(form, ("ctlMessageRecipient", "+31600000030"), ("ctlMessage", text))
            Click(form, "ctlSend")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
            Assert.Contains("+31600000030: " & text, File.ReadAllText("/tmp/smpp-tests/submitted.txt"))
            ' The first row of the sent list is expected to hold the recipient in its second
            ' column, since SubItems(0) is the row's own text.
            Dim sent = Find(Of ListView)(form, "ctlSentMessages").Items(0)
            Assert.Equal("+31600000030", sent.SubItems(1).Text)
            Click(form, "ctlDisconnect")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartFormOpensEveryForm()
        Using form = Shown(Of Demo.Demo)()
            ' OfType on Controls looks only at the form's direct children, so buttons nested in
            ' containers are not counted toward the six.
            Assert.Equal(6, form.Controls.OfType(Of Button)().Count())
        End Using
    End Sub

    <Fact>
    Public Sub GsmSendsQueriesAndReceives()
        ' the second modem stand-in (the web tests use the first); its SIM is unlocked, as after the PIN dialog, and
        ' holds one received message
        File.WriteAllText("/tmp/gsm-tests1/unlocked", "")
        File.WriteAllText("/tmp/gsm-tests1/inbox.txt", "+31611111111|26/12/15,08:00:00+00|Hello from the inbox" & vbLf)
        Using form = Shown(Of Demo.SmsGsmForm)()
            Assert.Equal("/dev/ttyGSM0", Find(Of ComboBox)(form, "ctlDevices").Text)
            ' The device list defaults to the first modem. Selecting the second one makes the send
            ' use the files prepared above.
            Find(Of ComboBox)(form, "ctlDevices").SelectedItem = "/dev/ttyGSM1"
            Dim text = "From the GSM form " & Guid.NewGuid().ToString("N")
            Type(form, ("ctlRecipient", "+31600000031"), ("ctlMessage", text))
            Click(form, "ctlSend")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
            Assert.Contains("+31600000031: " & text, File.ReadAllText("/tmp/gsm-tests1/sent.txt"))
            Dim sent = Find(Of ListView)(form, "ctlSentMessages").Items(0)
            ' The fourth column, SubItems(3), holds the delivery status of the sent message.
            Assert.Equal("DELIVERED", sent.SubItems(3).Text)
            Click(form, "ctlReceive")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
            Dim received = Find(Of ListView)(form, "ctlReceivedMessages").Items(0)
            Assert.Equal("+31611111111", received.SubItems(0).Text)
            Assert.Equal("Hello from the inbox", received.SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub HttpSendsThroughTheDefaultProvider()
        Using form = Shown(Of Demo.SmsHttpForm)()
            Assert.Equal("127.0.0.1", Find(Of TextBox)(form, "ctlHost").Text)
            Dim text = Guid.NewGuid().ToString("N")
            Type(form, ("ctlRecipient", "+31600000032"), ("ctlSender", "+31600000000"), ("ctlMessage", text))
            Click(form, "ctlSend")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
            Assert.StartsWith("id:", Find(Of TextBox)(form, "ctlLastResponse").Text)
            Assert.Contains("text=" & text & "&to=%2B31600000032", File.ReadAllText("/tmp/sms-tests/http.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub MmsFormsSendByMm1Mm4AndMm7()
        ' The MM1 form gets no PIN here, so the second modem's SIM is marked unlocked first.
        File.WriteAllText("/tmp/gsm-tests1/unlocked", "")
        Dim subject = "MM1 form " & Guid.NewGuid().ToString("N")
        Using form = Shown(Of Demo.MmsMm1Form)()
            Type(form, ("ctlDevices", "/dev/ttyGSM1"), ("ctlServerAddress", "http://127.0.0.1:8081/mms"), ("ctlServerAPN", "internet"), ("ctlRecipient", "+31600000033"),
                 ("ctlSender", "+31600000000"), ("ctlSubject", subject), ("ctlBody", "MM1 from the form"))
            Click(form, "ctlSend")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
        End Using
        ' This check runs after Using has disposed the form, so it depends only on what the send
        ' already wrote.
        Assert.Contains(subject & ": MM1 from the form", File.ReadAllText("/tmp/sms-tests/mmsc.txt"))

        subject = "MM4 form " & Guid.NewGuid().ToString("N")
        Using form = Shown(Of Demo.MmsMm4Form)()
            Type(form, ("ctlHost", "127.0.0.1"), ("ctlPort", "25"), ("ctlDomain", "mms.example"), ("ctlRecipient", "+31600000034"),
                 ("ctlSender", "+31600000000"), ("ctlSubject", subject), ("ctlBody", "MM4 from the form"))
            Click(form, "ctlSend")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
        End Using
        ' The MM4 mail is found by reading every file in the mail directory's new folder and
        ' looking for one with the subject header.
        Assert.Contains(Directory.GetFiles("/tmp/mail-tests/smtp/new").Select(AddressOf File.ReadAllText), Function(m) m.Contains("Subject: " & subject))

        subject = "MM7 form " & Guid.NewGuid().ToString("N")
        Using form = Shown(Of Demo.MmsMm7Form)()
            Type(form, ("ctlURL", "http://127.0.0.1:8081/mm7"), ("ctlRecipient", "+31600000035"), ("ctlSender", "+31600000000"),
                 ("ctlSubject", subject), ("ctlBody", "MM7 from the form"))
            Click(form, "ctlSend")
            Assert.Equal("0: Success", Find(Of TextBox)(form, "ctlResult").Text)
        End Using
        Assert.Contains("MM7 +31600000000 -> +31600000035: " & subject, File.ReadAllText("/tmp/sms-tests/mmsc.txt"))
    End Sub

    <Fact>
    Public Sub WapPushFormCodesAServiceIndication()
        Using form = Shown(Of Demo.SmsDataWapForm)()
            Type(form, ("ctlUrl", "http://wap.example/a"), ("ctlDescription", "Hi"))
            Click(form, "btnOK")
            ' The expected coding is compared as one concatenated hex string. It is read from the
            ' form's strWAPCoding member after OK is clicked.
            Assert.Equal("0605040B8423F0" & "010601AE" & "02056A0045C60C03" & "7761702E6578616D706C652F61" & "000103" & "4869" & "000101",
                         form.strWAPCoding)
        End Using
    End Sub

End Class
