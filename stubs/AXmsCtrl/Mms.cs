// Replacement for the AXmsCtrl COM library (not the original): multimedia messages (MMS) and their sending to an
// MMS centre: MM1 (a phone's data call, then the binary message of the OMA MMS encapsulation over HTTP),
// MM4 (SMTP between MMS relays) and MM7 (SOAP over HTTP).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using MailKit.Net.Smtp;
using MailKit.Security;
using MimeKit;

namespace AXmsCtrl
{
    public class MmsConstants
    {
        public int asMMS_RECIPIENT_TO => 0;
    }

    public class MmsConstantsClass : MmsConstants { }

    /// <summary>One slide: texts and files.</summary>
    public class MmsSlide
    {
        internal readonly List<string> Texts = new List<string>(), Files = new List<string>();

        public void Clear() { Texts.Clear(); Files.Clear(); }
        public void AddText(string text) { if (!string.IsNullOrEmpty(text)) Texts.Add(text); }
        /// <summary>Adds a file (read when the message is sent); an empty path adds nothing. The type is taken from the file's name.</summary>
        public void AddAttachment(string path, int type = 0) { if (!string.IsNullOrEmpty(path)) Files.Add(path); }
    }

    public class MmsSlideClass : MmsSlide { }

    public class MmsMessage
    {
        internal readonly List<string> Recipients = new List<string>();
        internal readonly List<MmsSlide> Slides = new List<MmsSlide>();

        public string From { get; set; } = "";
        public string Subject { get; set; } = "";

        public void Clear()
        {
            Recipients.Clear();
            Slides.Clear();
            From = Subject = "";
        }

        public void AddRecipient(string address, int type)
        {
            if (!string.IsNullOrWhiteSpace(address)) Recipients.Add(address.Trim());
        }

        /// <summary>Adds a copy of the slide as it is now.</summary>
        public void AddSlide(MmsSlide slide)
        {
            var copy = new MmsSlide();
            copy.Texts.AddRange(slide.Texts);
            copy.Files.AddRange(slide.Files);
            Slides.Add(copy);
        }

        /// <summary>Each text and file of the slides in order: (content type, name, data).</summary>
        internal IEnumerable<(string Type, string Name, byte[] Data)> Parts() => Slides.SelectMany((slide, i) =>
            slide.Texts.Select((text, j) => ("text/plain", "text" + (i + 1) + "_" + (j + 1) + ".txt", Encoding.UTF8.GetBytes(text)))
                .Concat(slide.Files.Select(ComBase.LocalPath).Select(file => (MimeTypes.GetMimeType(file), Path.GetFileName(file), File.ReadAllBytes(file)))));

        /// <summary>The slides as one MIME entity, multipart/mixed.</summary>
        internal Multipart Content()
        {
            var content = new Multipart("mixed");
            foreach (var (type, name, data) in Parts())
                content.Add(new MimePart(type) { Content = new MimeContent(new MemoryStream(data)), FileName = name, ContentTransferEncoding = ContentEncoding.Base64 });
            return content;
        }

        /// <summary>A phone number as an MMS address ("+31.../TYPE=PLMN"), an e-mail address as it is.</summary>
        internal static string Address(string address) => address.Contains("@") || address.Contains("/TYPE=") ? address : address + "/TYPE=PLMN";
    }

    public class MmsMessageClass : MmsMessage { }

    /// <summary>MM4: the message as an MM4_forward.REQ e-mail to the provider's MMS relay.</summary>
    public class MmsProtocolMm4 : SmsProtocol
    {
        public string ProviderHost { get; set; } = "";
        public string ProviderDomain { get; set; } = "";
        public int ProviderPort { get; set; } = 25;
        public string ProviderAccount { get; set; } = "";
        public string ProviderPassword { get; set; } = "";

        protected override string[] ProviderSettings => new[] { "ProviderHost", "ProviderDomain", "ProviderPort", "ProviderAccount", "ProviderPassword" };

        public override void Clear()
        {
            ProviderHost = ProviderDomain = ProviderAccount = ProviderPassword = LogFile = "";
            ProviderPort = 25;
            base.Clear();
        }

        public void Send(ref object message)
        {
            var mms = message as MmsMessage;
            Try(() =>
            {
                if (mms == null || mms.Recipients.Count == 0) throw new ComError(Errors.InvalidParameter);
                string Relay(string address) => address.Contains("@") ? address : MmsMessage.Address(address) + "@" + ProviderDomain;
                var id = Guid.NewGuid().ToString("N");
                var mail = new MimeMessage { Subject = mms.Subject ?? "", Body = mms.Content() };
                mail.From.Add(MailboxAddress.Parse(Relay(mms.From ?? "")));
                mail.To.AddRange(mms.Recipients.Select(r => MailboxAddress.Parse(Relay(r))));
                mail.Headers.Add("X-Mms-3GPP-MMS-Version", "6.3.0");
                mail.Headers.Add("X-Mms-Message-Type", "MM4_forward.REQ");
                mail.Headers.Add("X-Mms-Transaction-ID", id);
                mail.Headers.Add("X-Mms-Message-ID", id + "@" + ProviderDomain);
                mail.Headers.Add("X-Mms-Ack-Request", "No");
                Log("> MM4_forward.REQ " + id + " to " + string.Join(", ", mail.To));
                using (var smtp = new SmtpClient())
                {
                    smtp.Connect(ProviderHost, ProviderPort, SecureSocketOptions.None);
                    if (!string.IsNullOrEmpty(ProviderAccount)) smtp.Authenticate(ProviderAccount, ProviderPassword ?? "");
                    smtp.Send(mail);
                    smtp.Disconnect(true);
                }
            });
        }
    }

    public class MmsProtocolMm4Class : MmsProtocolMm4 { }

    /// <summary>MM7: a SubmitReq in a SOAP envelope, with the slides, posted to the provider's MMS centre.</summary>
    public class MmsProtocolMm7 : SmsProtocol
    {
        const string Namespace = "http://www.3gpp.org/ftp/Specs/archive/23_series/23.140/schema/REL-6-MM7-1-4";

        public string ProviderURL { get; set; } = "";
        public string ProviderWebAccount { get; set; } = "";
        public string ProviderWebPassword { get; set; } = "";
        /// <summary>-1: https when the URL names no scheme.</summary>
        public int ProviderUseSSL { get; set; }
        /// <summary>The schema, variation and version a provider asks for, as the indexes of its settings.</summary>
        public int ProviderMM7Schema { get; set; }
        public int ProviderMM7Variation { get; set; }
        public int ProviderMM7Version { get; set; }
        /// <summary>The MMS centre's last status text.</summary>
        public string ProviderResponse { get; private set; } = "";

        protected override string[] ProviderSettings => new[] { "ProviderURL", "ProviderWebAccount", "ProviderWebPassword", "ProviderUseSSL",
            "ProviderMM7Schema", "ProviderMM7Variation", "ProviderMM7Version" };

        public override void Clear()
        {
            ProviderURL = ProviderWebAccount = ProviderWebPassword = ProviderResponse = LogFile = "";
            ProviderUseSSL = ProviderMM7Schema = ProviderMM7Variation = ProviderMM7Version = 0;
            base.Clear();
        }

        public void Send(ref object message)
        {
            var mms = message as MmsMessage;
            ProviderResponse = "";
            Try(() =>
            {
                if (mms == null || mms.Recipients.Count == 0 || string.IsNullOrWhiteSpace(ProviderURL)) throw new ComError(Errors.InvalidParameter);
                string E(string text) => WebUtility.HtmlEncode(text ?? "");
                var soap = "<?xml version=\"1.0\" encoding=\"utf-8\"?><env:Envelope xmlns:env=\"http://schemas.xmlsoap.org/soap/envelope/\">" +
                    "<env:Header><mm7:TransactionID xmlns:mm7=\"" + Namespace + "\" env:mustUnderstand=\"1\">" + Guid.NewGuid().ToString("N") + "</mm7:TransactionID></env:Header>" +
                    "<env:Body><SubmitReq xmlns=\"" + Namespace + "\"><MM7Version>6.8.0</MM7Version>" +
                    "<SenderIdentification><SenderAddress><Number>" + E(mms.From) + "</Number></SenderAddress></SenderIdentification>" +
                    "<Recipients><To>" + string.Concat(mms.Recipients.Select(r => "<Number>" + E(r) + "</Number>")) + "</To></Recipients>" +
                    "<Subject>" + E(mms.Subject) + "</Subject><Content href=\"cid:mm7_content\"/></SubmitReq></env:Body></env:Envelope>";
                var envelope = new MimePart("text", "xml") { Content = new MimeContent(new MemoryStream(Encoding.UTF8.GetBytes(soap))), ContentId = "mm7_msg" };
                var content = mms.Content();
                content.ContentId = "mm7_content";
                var body = new Multipart("related") { envelope, content };
                body.ContentType.Parameters.Add("type", "text/xml");
                body.ContentType.Parameters.Add("start", "<mm7_msg>");
                var url = ProviderURL.Contains("://") ? ProviderURL : (ProviderUseSSL != 0 ? "https://" : "http://") + ProviderURL;
                var request = (HttpWebRequest)WebRequest.Create(url);
                request.Method = "POST";
                request.ContentType = body.ContentType.ToString();
                request.Headers["SOAPAction"] = "\"\"";
                if (ProviderWebAccount != "") request.Credentials = new NetworkCredential(ProviderWebAccount, ProviderWebPassword);
                Log("> SubmitReq to " + url);
                using (var stream = request.GetRequestStream()) body.WriteTo(FormatOptions.Default, stream, true);
                string answer;
                try { using (var response = request.GetResponse()) answer = new StreamReader(response.GetResponseStream()).ReadToEnd(); }
                catch (WebException e) when (e.Response != null) { answer = new StreamReader(e.Response.GetResponseStream()).ReadToEnd(); }
                Log("< " + answer);
                var code = Regex.Match(answer, "<(?:\\w+:)?StatusCode>(\\d+)<");
                ProviderResponse = Regex.Match(answer, "<(?:\\w+:)?StatusText>([^<]*)<").Groups[1].Value;
                if (!code.Success) throw new ComError(Errors.ProtocolError);
                if (!code.Groups[1].Value.StartsWith("1")) throw new ComError(Errors.Refused);
            });
        }
    }

    public class MmsProtocolMm7Class : MmsProtocolMm7 { }

    /// <summary>MM1: a data call through the phone on Device, then an m-send-req posted to the MMS centre through the WAP gateway.
    /// Only the data call goes through the device; the HTTP request then goes out through this machine's own network.</summary>
    public class MmsProtocolMm1 : DeviceProtocol
    {
        FileStream line;

        /// <summary>The MMS centre's URL.</summary>
        public string ProviderMMSC { get; set; } = "";
        public string ProviderAPN { get; set; } = "";
        public string ProviderAPNAccount { get; set; } = "";
        public string ProviderAPNPassword { get; set; } = "";
        /// <summary>The WAP gateway as an HTTP proxy, "host:port"; empty for none.</summary>
        public string ProviderWAPGateway { get; set; } = "";
        public string ProviderResponse { get; private set; } = "";

        protected override string[] ProviderSettings => new[] { "Device", "DeviceSpeed", "ProviderMMSC", "ProviderAPN",
            "ProviderAPNAccount", "ProviderAPNPassword", "ProviderWAPGateway" };

        public override void Clear()
        {
            Close();
            ProviderMMSC = ProviderAPN = ProviderAPNAccount = ProviderAPNPassword = ProviderWAPGateway = ProviderResponse = "";
            base.Clear();
        }

        /// <summary>Opens the data call: the APN as PDP context 1, then ATD*99***1#.</summary>
        public void Connect() => Try(() =>
        {
            Close();
            line = OpenDevice();
            var modem = new Modem(line, Log);
            modem.Command("AT+CGDCONT=1,\"IP\",\"" + ProviderAPN + "\"");
            ProviderResponse = modem.Command("ATD*99***1#").Trim();
        }, Close);

        public void Disconnect() => Try(() =>
        {
            if (line == null) throw new ComError(Errors.NotConnected);
            Close();
        });

        void Close()
        {
            if (line == null) return;
            try
            {
                var modem = new Modem(line, Log);
                Thread.Sleep(1000);
                modem.Write("+++");
                Thread.Sleep(1000);
                modem.Command("ATH");
            }
            catch (ComError) { }
            finally { line.Dispose(); line = null; }
        }

        public void Send(ref object message)
        {
            var mms = message as MmsMessage;
            ProviderResponse = "";
            Try(() =>
            {
                if (line == null) throw new ComError(Errors.NotConnected);
                if (mms == null || mms.Recipients.Count == 0) throw new ComError(Errors.InvalidParameter);
                var pdu = Encode(mms);
                var request = (HttpWebRequest)WebRequest.Create(ProviderMMSC);
                request.Method = "POST";
                request.ContentType = "application/vnd.wap.mms-message";
                if (ProviderWAPGateway != "") request.Proxy = new WebProxy("http://" + ProviderWAPGateway);
                Log("> m-send-req to " + ProviderMMSC);
                using (var stream = request.GetRequestStream()) stream.Write(pdu, 0, pdu.Length);
                byte[] answer;
                using (var response = request.GetResponse())
                using (var data = new MemoryStream()) { response.GetResponseStream().CopyTo(data); answer = data.ToArray(); }
                // m-send-conf: X-Mms-Response-Status (0x92; 0x80 = Ok) and X-Mms-Response-Text (0x93) among its headers
                if (answer.Length < 2 || answer[0] != 0x8C || answer[1] != 0x81) throw new ComError(Errors.ProtocolError);
                int status = -1;
                for (int at = 2; at + 1 < answer.Length;)
                {
                    byte header = answer[at++];
                    if (header == 0x92 || header == 0x8D) { if (header == 0x92) status = answer[at]; at++; continue; }
                    int end = Array.IndexOf(answer, (byte)0, at);         // the other headers of m-send-conf are texts
                    if (end < 0) break;
                    if (header == 0x93) ProviderResponse = Encoding.UTF8.GetString(answer, at, end - at);
                    at = end + 1;
                }
                Log("< m-send-conf status " + status.ToString("x2") + " " + ProviderResponse);
                if (status != 0x80) throw new ComError(status < 0 ? Errors.ProtocolError : Errors.Refused);
            });
        }

        /// <summary>The m-send-req of the OMA MMS encapsulation: its headers, then the slides as a multipart/mixed body.</summary>
        static byte[] Encode(MmsMessage mms)
        {
            var pdu = new MemoryStream();
            void Bytes(params byte[] b) => pdu.Write(b, 0, b.Length);
            void Text(string s) { Bytes(Encoding.UTF8.GetBytes(s)); Bytes(0); }
            Bytes(0x8C, 0x80);                                   // X-Mms-Message-Type: m-send-req
            Bytes(0x98); Text(Guid.NewGuid().ToString("N"));      // X-Mms-Transaction-ID
            Bytes(0x8D, 0x92);                                   // X-Mms-MMS-Version: 1.2
            if (string.IsNullOrEmpty(mms.From)) Bytes(0x89, 0x01, 0x81);   // From: insert-address-token
            else { var from = Encoding.UTF8.GetBytes(MmsMessage.Address(mms.From)); Bytes(0x89, (byte)(from.Length + 2), 0x80); Bytes(from); Bytes(0); }
            foreach (var to in mms.Recipients) { Bytes(0x97); Text(MmsMessage.Address(to)); }
            if (!string.IsNullOrEmpty(mms.Subject)) { Bytes(0x96); Text(mms.Subject); }
            Bytes(0x84, 0xA3);                                   // Content-Type: application/vnd.wap.multipart.mixed
            var parts = mms.Parts().ToList();
            Bytes(Uintvar(parts.Count));
            foreach (var (type, name, data) in parts)
            {
                var headers = new MemoryStream();
                var typeBytes = Encoding.ASCII.GetBytes(type + "\0").Concat(type == "text/plain" ? new byte[] { 0x81, 0xEA } : new byte[0]).ToArray();
                headers.WriteByte((byte)typeBytes.Length);                            // content type: value length, media type, charset utf-8
                headers.Write(typeBytes, 0, typeBytes.Length);
                var location = new byte[] { 0x8E }.Concat(Encoding.ASCII.GetBytes(name + "\0")).ToArray();   // Content-Location
                headers.Write(location, 0, location.Length);
                Bytes(Uintvar((int)headers.Length)); Bytes(Uintvar(data.Length));
                Bytes(headers.ToArray()); Bytes(data);
            }
            return pdu.ToArray();
        }

        static byte[] Uintvar(int value)
        {
            var bytes = new Stack<byte>();
            do { bytes.Push((byte)(value & 0x7F | (bytes.Count > 0 ? 0x80 : 0))); value >>= 7; } while (value > 0);
            return bytes.ToArray();
        }
    }

    public class MmsProtocolMm1Class : MmsProtocolMm1 { }
}
