' Tests the VB email web page end to end. EmailVbSite gives the shared Site base the page's source
' folder and port, and xUnit builds one instance as a class fixture that the constructor receives.
' The test submits the SMTP form, then checks the page's result and the message that arrives.
Imports Xunit

Public Class EmailVbSite
    Inherits Site

    Public Sub New()
        MyBase.New("009_activeemailvb/src", 8009)
    End Sub
End Class

''' <summary>The page of 009_activeemailvb against aiosmtpd of tests/peers.sh.</summary>
Public Class EmailVbSiteTests
    Implements IClassFixture(Of EmailVbSite)

    Private ReadOnly site As EmailVbSite

    Public Sub New(site As EmailVbSite)
        Me.site = site
    End Sub

    <Fact>
    Public Sub SendsAnHtmlEmail()
        ' The GUID suffix makes the subject unique, so the message handed to the assertions comes
        ' from this run and not an earlier one.
        Dim subject = "VB web page " & Guid.NewGuid().ToString("N")
        Dim answer = site.Open("SmtpForm.aspx").Click("ctlSend", ("ctlHost", "127.0.0.1"), ("ctlFromAddress", "from@mail.example"),
            ("ctlToAddress", "to@mail.example"), ("ctlSubject", subject), ("ctlPriority", "Highest Priority"), ("ctlEncoding", "UTF8"),
            ("ctlFormat", "HTML"), ("ctlBody", "<p>Body from the VB web page</p>"))
        Assert.Equal("0: Success", answer("ctlResult"))
        Dim message = EmailSiteTests.Delivered(subject)
        Assert.Contains("To: ""to@mail.example"" <to@mail.example>", message)
        Assert.Contains("X-Priority: 1", message)
        Assert.Contains("Content-Type: text/html; charset=utf-8", message)
        Assert.Contains("<p>Body from the VB web page</p>", message)
    End Sub

End Class
