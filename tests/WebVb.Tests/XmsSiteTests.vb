' Tests the VB messaging web pages one protocol at a time. XmsSite gives the shared Site base the
' pages' source folder and port, and xUnit creates it once as a class fixture for the constructor.
' Each test opens a page, reads or overrides its prefilled fields, clicks send and reads the
' answer's result fields. It then confirms delivery by finding the run's unique text in a log file
' or a delivered mail. Success reads 0: Success, and the expected failures are checked by the
' leading code of the result.
Imports System.IO
Imports Xunit

Public Class XmsSite
    Inherits Site

    Public Sub New()
        MyBase.New("020_xmsvb/src", 8020)
    End Sub
End Class

''' <summary>The pages of 020_xmsvb against the stand-ins that tests/peers.sh starts, each as its user works it.</summary>
Public Class XmsSiteTests
    Implements IClassFixture(Of XmsSite)

    Private ReadOnly site As XmsSite

    Public Sub New(site As XmsSite)
        Me.site = site
    End Sub

    ''' <summary>
    ''' The GUID uses the "N" format, which is 32 hex digits with no hyphens. A Contains check on a
    ''' log file shared across runs therefore cannot be satisfied by text an earlier run left there.
    ''' </summary>
    Private Shared Function Unique(text As String) As String
        Return text & " " & Guid.NewGuid().ToString("N")
    End Function

    <Fact>
    Public Sub StartPageListsThePages()
        Dim start = site.Open("Default.aspx")
        ' The page names keep the exact mixed case of the start page's links, because the href
        ' check compares text literally. Each linked page is then opened to check that it renders
        ' the same build and module footer.
        For Each page In {"SmsGsmForm", "smssmppform", "SMSHTTPForm", "MmsMm1Form", "MmsMm4Form", "MmsMm7Form", "PagerSnppForm"}
            Assert.Contains("href=""" & page & ".aspx""", start.Html)
            Assert.Contains("Build: 1.0.0.0; Module: AXmsCtrl.dll", site.Open(page & ".aspx").Html)
        Next
    End Sub

    <Fact>
    Public Sub SmppSendsAndReportsDelivery()
        Dim form = site.Open("smssmppform.aspx")
        Assert.Equal("smpptest", form("ctlSystemID"))          ' the demo account of the install root
        Dim text = Unique("SMPP from the web page")
        Dim answer = form.Click("ctlSendMessage", ("ctlServer", "127.0.0.1"), ("ctlRecipient", "+31600000020"), ("ctlMessage", text))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Equal("2 (DELIVERED)", answer("ctlMessageStatus"))
        ' The submitted file is expected to hold a line of the form recipient, colon, space, text
        ' for each message the receiver accepted.
        Assert.Contains("+31600000020: " & text, File.ReadAllText("/tmp/smpp-tests/submitted.txt"))
    End Sub

    <Fact>
    Public Sub HttpGatewaySendsTheMessage()
        Dim form = site.Open("SMSHTTPForm.aspx")
        ' A bare GUID has no spaces or symbols, so it survives URL encoding unchanged and appears
        ' verbatim after text= in the logged query. The expected line shows a plus sign encoded as
        ' %2B.
        Dim text = Guid.NewGuid().ToString("N")
        ' The form's own template is kept and only its path is swapped, so the request reaches the
        ' script that writes the log checked below.
        Dim answer = form.Click("ctlSendMessage", ("ctlServer", "127.0.0.1"), ("ctlServerPort", "80"),
                                ("ctlTemplateText", form("ctlTemplateText").Replace("/sendsms/default.asp", "/cgi-bin/sendsms.sh")),
                                ("ctlRecipient", "+31600000021"), ("ctlMSG", text))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.StartsWith("id:", answer("ctlResponse"))
        Assert.Contains("text=" & text & "&to=%2B31600000021&from=%2B31600000000", File.ReadAllText("/tmp/sms-tests/http.txt"))
        ' The second send replaces the template with one holding only a username and the message
        ' placeholder. It must fail with a result starting with 1012 instead of 0: Success.
        answer = form.Click("ctlSendMessage", ("ctlServer", "127.0.0.1"), ("ctlServerPort", "80"),
                            ("ctlTemplateText", "/cgi-bin/sendsms.sh?username=nobody&text=%MESSAGEDATA%"))
        Assert.StartsWith("1012", answer("ctlResult"))
    End Sub

    <Fact>
    Public Sub GsmModemAndMm1SendThroughTheDevice()
        File.Delete("/tmp/gsm-tests/unlocked")               ' the modem stand-in's SIM asks for its PIN again, as after power-up
        Dim form = site.Open("SmsGsmForm.aspx")
        Assert.Equal("/dev/ttyGSM0", form("ctlDevices"))
        ' Because the SIM was just locked again, the wrong PIN is rejected with a result starting
        ' with 1010. The correct PIN 1234 is tried only after this, so the order of the two sends
        ' matters.
        Dim answer = form.Click("ctlSendMessage", ("ctlPinCode", "0000"), ("ctlRecipient", "+31600000022"), ("ctlMSG", "never sent"))
        Assert.StartsWith("1010", answer("ctlResult"))
        Dim text = Unique("GSM from the web page")
        answer = form.Click("ctlSendMessage", ("ctlPinCode", "1234"), ("ctlRecipient", "+31600000022"), ("ctlMSG", text))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Contains("+31600000022: " & text, File.ReadAllText("/tmp/gsm-tests/sent.txt"))

        ' The picture name is a new GUID in the temp folder, so parallel or repeated runs never
        ' share a file. Four bytes are written so that the attachment path points at an existing
        ' file.
        Dim picture = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        File.WriteAllBytes(picture, {&H89, &H50, &H4E, &H47})
        Dim subject = Unique("MM1")
        answer = site.Open("MmsMm1Form.aspx").Click("ctlSendMessage", ("ctlPinCode", ""), ("ctlServer", "http://127.0.0.1:8081/mms"),
            ("ctlAPN", "internet"), ("ctlGateway", ""), ("ctlRecipient", "+31600000023"), ("ctlSender", "+31600000000"),
            ("ctlSubject", subject), ("ctlMSG", "MM1 text"), ("ctlAttachment", picture))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' In the MM1 log line, both sender and recipient carry the /TYPE=PLMN suffix. This differs
        ' from the MM7 line below.
        Assert.Contains("MM1 +31600000000/TYPE=PLMN -> +31600000023/TYPE=PLMN: " & subject & ": MM1 text", File.ReadAllText("/tmp/sms-tests/mmsc.txt"))
    End Sub

    <Fact>
    Public Sub SnppSendsThePage()
        Dim text = Unique("Page")
        Dim answer = site.Open("PagerSnppForm.aspx").Click("ctlSendMessage", ("ctlPagerID", "5551234"), ("ctlMessage", text))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Equal("250 Message Sent Successfully", answer("ctlResponse"))
        Assert.Contains("5551234: " & text, File.ReadAllText("/tmp/sms-tests/pages.txt"))
    End Sub

    <Fact>
    Public Sub Mm4AndMm7SendTheMessage()
        Dim subject = Unique("MM4")
        Dim answer = site.Open("MmsMm4Form.aspx").Click("ctlSendMessage", ("ctlHost", "127.0.0.1"), ("ctlPort", "25"), ("ctlDomain", "mms.example"),
            ("ctlAccount", ""), ("ctlPassword", ""), ("ctlRecipient", "+31600000024"), ("ctlSender", "+31600000000"),
            ("ctlSubject", subject), ("ctlMSG", "MM4 text"), ("ctlAttachment", ""))
        Assert.Equal("0: Success", answer("ctlResult"))
        ' MM4 travels as mail over SMTP, so it is found through the email tests' Delivered lookup
        ' by its unique subject and not through a log file.
        Dim mail = EmailSiteTests.Delivered(subject)
        Assert.Contains("X-Mms-Message-Type: MM4_forward.REQ", mail)
        ' The recipient address is built from the number, the /TYPE=PLMN suffix and the domain
        ' entered on the form.
        Assert.Contains("X-RcptTo: +31600000024/TYPE=PLMN@mms.example", mail)

        subject = Unique("MM7")
        answer = site.Open("MmsMm7Form.aspx").Click("ctlSendMessage", ("ctlURL", "http://127.0.0.1:8081/mm7"), ("ctlRecipient", "+31600000025"),
            ("ctlSender", "+31600000000"), ("ctlSubject", subject), ("ctlMSG", "MM7 text"), ("ctlAttachment", ""))
        Assert.Equal("0: Success", answer("ctlResult"))
        Assert.Contains("MM7 +31600000000 -> +31600000025: " & subject, File.ReadAllText("/tmp/sms-tests/mmsc.txt"))
    End Sub

End Class
