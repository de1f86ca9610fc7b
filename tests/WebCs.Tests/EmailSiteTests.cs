/*
 * Runs the 001_activeemailcsharp pages against the local SMTP and POP3 servers. The send test
 * submits the SMTP form and then reads the raw stored message to check its headers and body. The
 * list test checks that the POP3 form shows both stored messages with the right password and none
 * with a wrong one.
 */
using System;
using System.IO;
using System.Linq;
using Xunit;

public class EmailSite : Site
{
    /// <summary>
    /// Port 8001 keeps this fixture apart from ActiveSocketSite on 8002.
    /// </summary>
    public EmailSite() : base("001_activeemailcsharp/src", 8001) { }
}

/// <summary>The pages of 001_activeemailcsharp against aiosmtpd and dovecot of tests/peers.sh.</summary>
public class EmailSiteTests : IClassFixture<EmailSite>
{
    readonly EmailSite site;

    public EmailSiteTests(EmailSite site) { this.site = site; }

    /// <summary>The message that aiosmtpd kept with this subject, as its file holds it.</summary>
    public static string Delivered(string subject) =>
        Directory.GetFiles("/tmp/mail-tests/smtp/new").Select(File.ReadAllText).Single(m => m.Contains("Subject: " + subject + "\n"));

    [Fact]
    public void SendsAnEmail()
    {
        // The GUID subject makes the Delivered lookup find exactly this run's message.
        var subject = "Web page " + Guid.NewGuid().ToString("N");
        var start = site.Open("Default.aspx");
        Assert.Contains("href=\"SmtpForm.aspx\"", start.Html);
        var answer = site.Open("SmtpForm.aspx").Click("ctlSend", ("ctlHost", "127.0.0.1"), ("ctlFromAddress", "from@mail.example"),
            ("ctlToAddress", "to@mail.example"), ("ctlCcAddress", "cc@mail.example"), ("ctlBccAddress", "bcc@mail.example"),
            ("ctlSubject", subject), ("ctlBody", "Body from the web page"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        var message = Delivered(subject);
        // The page writes each address as a quoted display name followed by the same address.
        Assert.Contains("To: \"to@mail.example\" <to@mail.example>", message);
        Assert.Contains("Cc: \"cc@mail.example\" <cc@mail.example>", message);
        // Bcc has no header of its own; it shows up only in X-RcptTo, after to and cc.
        Assert.Contains("X-RcptTo: to@mail.example, cc@mail.example, bcc@mail.example", message);
        Assert.Contains("X-Priority: 3", message);
        Assert.Contains("Content-Type: text/plain", message);
        Assert.Contains("Body from the web page", message);
    }

    [Fact]
    public void ListsTheMailbox()
    {
        var answer = site.Open("Pop3Form.aspx").Click("ctlListMessages", ("ctlHost", "127.0.0.1"), ("ctlAccount", "mailtest"), ("ctlPassword", "Pop-Pass"));
        Assert.Equal("0: Success", answer["ctlResult"]);
        Assert.Contains("Mon, 14 Dec 2026 09:30:00 +0000; alice@mail.example; Subject: First test message", answer.Html);
        Assert.Contains("Tue, 15 Dec 2026 10:45:00 +0100; bob@mail.example; Subject: Second test message", answer.Html);
        // A wrong password must fail with 1010 and leave no message from the mailbox on the page.
        answer = site.Open("Pop3Form.aspx").Click("ctlListMessages", ("ctlHost", "127.0.0.1"), ("ctlAccount", "mailtest"), ("ctlPassword", "wrong"));
        Assert.StartsWith("1010", answer["ctlResult"]);
        Assert.DoesNotContain("alice@mail.example", answer.Html);
    }
}
