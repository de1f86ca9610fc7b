/*
 * Runs the SmtpDemo program against a local SMTP server that stores each message in a Maildir,
 * then finds the delivered file by subject and parses it with MimeKit. One test checks the From,
 * To, Cc, Bcc, body and attachment. The other checks that a failed connect skips all the address
 * prompts.
 */
using System;
using System.IO;
using System.Linq;
using MimeKit;
using Xunit;

public class SmtpDemoTests
{
    // tests/peers.sh runs aiosmtpd on 127.0.0.1:25, keeping each message in this Maildir
    const string Delivered = "/tmp/mail-tests/smtp/new";

    [Fact]
    public void SendsTheMessageWithCopiesAndAttachment()
    {
        // The GUID subject lets Single pick this run's message out of every message kept in the
        // Maildir.
        var subject = "Test " + Guid.NewGuid().ToString("N");
        var attachment = Path.Combine(Runner.NewFolder(), "notes.txt");
        File.WriteAllText(attachment, "attached text\n");
        // Typed in order: server, "n", an empty line, from, to, cc, bcc, subject, body line and
        // the attachment path.
        var output = Runner.Run("024_SmtpDemo/src", "SmtpDemo", "127.0.0.1", "n", "", "from@mail.example", "to@mail.example",
            "cc@mail.example", "bcc@mail.example", subject, "The body line", attachment);
        Assert.Contains("Connect, result: 0 (Success)", output);
        Assert.Contains("Send, result: 0 (Success)", output);
        // Single throws if no file, or more than one file, has this subject.
        var message = Directory.GetFiles(Delivered).Select(f => MimeMessage.Load(f)).Single(m => m.Subject == subject);
        Assert.Equal("from@mail.example", message.From.Mailboxes.Single().Address);
        Assert.Equal("to@mail.example", message.To.Mailboxes.Single().Address);
        Assert.Equal("cc@mail.example", message.Cc.Mailboxes.Single().Address);
        // The Bcc address must not appear in the headers, but X-RcptTo must still list it after
        // the to and cc addresses.
        Assert.Empty(message.Bcc);
        Assert.Equal("to@mail.example, cc@mail.example, bcc@mail.example", message.Headers["X-RcptTo"]);
        Assert.Equal("The body line", message.TextBody.Trim());
        var part = (MimePart)message.Attachments.Single();
        Assert.Equal("notes.txt", part.FileName);
        using (var content = new MemoryStream())
        {
            // DecodeTo undoes the attachment's transfer encoding, so the bytes can be compared
            // with the file that was written.
            part.Content.DecodeTo(content);
            Assert.Equal("attached text\n", System.Text.Encoding.UTF8.GetString(content.ToArray()));
        }
    }

    [Fact]
    public void UnreachableServerSkipsToReady()
    {
        var output = Runner.Run("024_SmtpDemo/src", "SmtpDemo", "127.0.0.2", "n", "");
        Assert.Contains("Connect, result: 1003", output);
        Assert.DoesNotContain("FROM address", output);
        Assert.Contains("Ready.", output);
    }
}
