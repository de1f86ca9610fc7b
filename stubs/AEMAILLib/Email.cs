// Replacement for the AEMAILLib COM library (not the original): SMTP sending and POP3 header reading, handed on to
// MailKit and MimeKit.
using System;
using System.IO;
using System.Linq;
using MailKit;
using MailKit.Net.Pop3;
using MailKit.Net.Smtp;
using MailKit.Security;
using MimeKit;
using MimeKit.Text;

namespace AEMAILLib
{
    public class EmailConstants
    {
        public int asMESSAGE_ENCODING_DEFAULT => 0;
        public int asMESSAGE_ENCODING_UTF8 => 1;
        public int asMESSAGE_BODY_PLAIN => 0;
        public int asMESSAGE_BODY_HTML => 1;
        // priorities run from 0 (highest) to 4 (lowest)
        public int asMESSAGE_PRIORITY_MEDIUM => 2;
        public int asAUTH_POP3_AUTO => 0;
    }

    public class EmailConstantsClass : EmailConstants { }

    /// <summary>What the mail server objects share: SSL on connect when SetSecure is called, and the protocol log.</summary>
    public abstract class MailServer<T> : ComBase where T : MailService
    {
        protected T Client;
        int securePort;

        /// <summary>A file that the conversation with the server is written to, when set.</summary>
        public string LogFile { get; set; } = "";

        public override void Clear()
        {
            Close();
            securePort = 0;
            LogFile = "";
            base.Clear();
        }

        /// <summary>The next Connect goes to this port, with SSL from the start.</summary>
        public void SetSecure(int port) => Try(() => securePort = port > 0 ? port : throw new ComError(Errors.InvalidParameter));

        protected abstract T Create(IProtocolLogger logger);

        protected void Open(string host, int plainPort, string account, string password) => Mail(() =>
        {
            Close();
            IProtocolLogger logger = new NullProtocolLogger();
            if (!string.IsNullOrEmpty(LogFile))
                try { logger = new ProtocolLogger(LocalPath(LogFile)); }
                catch (IOException) { }                     // a log that cannot be written does not stop the mail
                catch (UnauthorizedAccessException) { }
            Client = Create(logger);
            Client.Connect(host, securePort > 0 ? securePort : plainPort, securePort > 0 ? SecureSocketOptions.SslOnConnect : SecureSocketOptions.None);
            if (!string.IsNullOrEmpty(account)) Client.Authenticate(account, password ?? "");
        }, Close);

        public void Disconnect() => Try(() =>
        {
            if (Client == null) throw new ComError(Errors.NotConnected);
            Client.Disconnect(true);
            Close();
        });

        protected void Close()
        {
            Client?.Dispose();
            Client = null;
        }

        /// <summary>Runs an operation; MailKit's failures become error codes.</summary>
        protected void Mail(Action work, Action failed = null) => Try(() =>
        {
            try { work(); }
            catch (AuthenticationException) { throw new ComError(Errors.AuthenticationFailed); }
            catch (SslHandshakeException) { throw new ComError(Errors.ConnectFailed); }
            catch (CommandException) { throw new ComError(Errors.Refused); }
            catch (ProtocolException) { throw new ComError(Errors.ProtocolError); }
            catch (ServiceNotConnectedException) { throw new ComError(Errors.NotConnected); }
        }, failed ?? delegate { });
    }

    public class SmtpServer : MailServer<SmtpClient>
    {
        protected override SmtpClient Create(IProtocolLogger logger) => new SmtpClient(logger);

        /// <summary>Connects to port 25 (or the SetSecure port) and logs in when an account is given.</summary>
        public void Connect(string host, string account, string password) => Open(host, 25, account, password);

        public void Send(ref object mail)
        {
            var message = (mail as SmtpMail)?.Message();
            Mail(() => (Client ?? throw new ComError(Errors.NotConnected)).Send(message ?? throw new ComError(Errors.InvalidParameter)));
        }
    }

    public class SmtpServerClass : SmtpServer { }

    /// <summary>A message to send.</summary>
    public class SmtpMail
    {
        readonly InternetAddressList to = new InternetAddressList(), cc = new InternetAddressList(), bcc = new InternetAddressList();
        readonly System.Collections.Generic.List<string> attachments = new System.Collections.Generic.List<string>();

        public string FromAddress { get; set; } = "";
        public string FromName { get; set; } = "";
        public string Subject { get; set; } = "";
        public string Body { get; set; } = "";
        public int Encoding { get; set; }
        public int BodyType { get; set; }
        /// <summary>0 (highest) to 4 (lowest).</summary>
        public int Priority { get; set; } = 2;

        public void Clear()
        {
            to.Clear(); cc.Clear(); bcc.Clear(); attachments.Clear();
            FromAddress = FromName = Subject = Body = "";
            Encoding = BodyType = 0;
            Priority = 2;
        }

        public void AddTo(string address, string name) => Add(to, address, name);
        public void AddCc(string address, string name) => Add(cc, address, name);
        public void AddBcc(string address, string name) => Add(bcc, address, name);

        static void Add(InternetAddressList list, string address, string name)
        {
            if (!string.IsNullOrWhiteSpace(address)) list.Add(new MailboxAddress(name ?? "", address.Trim()));
        }

        /// <summary>Attaches the file as it is when the message is sent.</summary>
        public void AddAttachment(string path) => attachments.Add(path);

        internal MimeMessage Message()
        {
            var message = new MimeMessage { Subject = Subject ?? "", Date = DateTimeOffset.Now };
            message.From.Add(new MailboxAddress(FromName ?? "", FromAddress ?? ""));
            message.To.AddRange(to);
            message.Cc.AddRange(cc);
            message.Bcc.AddRange(bcc);
            message.Priority = Priority < 2 ? MessagePriority.Urgent : Priority > 2 ? MessagePriority.NonUrgent : MessagePriority.Normal;
            message.Headers[HeaderId.XPriority] = (Math.Max(0, Math.Min(4, Priority)) + 1).ToString();
            var text = new TextPart(BodyType == new EmailConstants().asMESSAGE_BODY_HTML ? TextFormat.Html : TextFormat.Plain);
            text.SetText(Encoding == new EmailConstants().asMESSAGE_ENCODING_UTF8 ? "utf-8" : "iso-8859-1", Body ?? "");
            var builder = new Multipart("mixed") { text };
            foreach (var path in attachments)
                builder.Add(new MimePart(MimeTypes.GetMimeType(path))
                {
                    Content = new MimeContent(new MemoryStream(File.ReadAllBytes(path))),
                    ContentDisposition = new ContentDisposition(ContentDisposition.Attachment),
                    ContentTransferEncoding = ContentEncoding.Base64,
                    FileName = Path.GetFileName(path),
                });
            message.Body = attachments.Count == 0 ? (MimeEntity)text : builder;
            return message;
        }
    }

    public class SmtpMailClass : SmtpMail { }

    public class Pop3Server : MailServer<Pop3Client>
    {
        /// <summary>asAUTH_POP3_AUTO: the best login the server offers.</summary>
        public int Authentication { get; set; }

        /// <summary>
        /// In this stub, neither this method nor Connect reads the Authentication property. Every
        /// value behaves like asAUTH_POP3_AUTO, because MailKit's Pop3Client chooses the login
        /// mechanism from what the server offers, whereas a settable Authentication property would
        /// select the method.
        /// </summary>
        protected override Pop3Client Create(IProtocolLogger logger) => new Pop3Client(logger);

        /// <summary>Connects to port 110 (or the SetSecure port) and logs in.</summary>
        public void Connect(string host, string account, string password) => Open(host, 110, account, password);

        public int CountMessages()
        {
            int count = 0;
            Mail(() => count = (Client ?? throw new ComError(Errors.NotConnected)).Count);
            return count;
        }

        /// <summary>The header of message number (1 to CountMessages), read without its body.</summary>
        public object GetEmailHeader(int number)
        {
            Pop3Mail mail = null;
            Mail(() =>
            {
                var client = Client ?? throw new ComError(Errors.NotConnected);
                if (number < 1 || number > client.Count) throw new ComError(Errors.NoMoreItems);
                mail = new Pop3Mail(client.GetMessageHeaders(number - 1));
            });
            return mail;
        }
    }

    public class Pop3ServerClass : Pop3Server { }

    public interface IPop3Mail
    {
        string Date { get; }
        string FromAddress { get; }
        string Subject { get; }
    }

    /// <summary>The header fields of a message on the server.</summary>
    public class Pop3Mail : IPop3Mail
    {
        public string Date { get; }
        public string FromAddress { get; }
        public string Subject { get; }

        internal Pop3Mail(HeaderList headers)
        {
            Date = headers[HeaderId.Date] ?? "";
            Subject = headers[HeaderId.Subject] ?? "";
            FromAddress = InternetAddressList.TryParse(headers[HeaderId.From] ?? "", out var from)
                ? string.Join(", ", from.Mailboxes.Select(m => m.Address)) : "";
        }
    }
}
