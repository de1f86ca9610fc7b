// Replacement for the ASOCKETLib COM library (not the original): sends an instant message through a messenger
// server. The messenger service itself cannot be had: stubs/MsnServer is its stand-in, and the appSettings entry
// MsnServer ("host:port") of the calling program points at it.
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Net.Sockets;
using System.Text;

namespace ASOCKETLib
{
    public class Msn : ComBase
    {
        readonly List<string> recipients = new List<string>();

        public string MsnAccount { get; set; } = "";
        public string MsnPassword { get; set; } = "";
        public string Message { get; set; } = "";

        public override void Clear()
        {
            MsnAccount = MsnPassword = Message = "";
            recipients.Clear();
            base.Clear();
        }

        public void AddRecipient(string recipient) => Try(() =>
        {
            if (string.IsNullOrWhiteSpace(recipient)) throw new ComError(Errors.InvalidParameter);
            recipients.Add(recipient.Trim());
        });

        /// <summary>Signs in (USR), then for each recipient opens a conversation (CAL) and sends the message (MSG), then signs out (OUT).</summary>
        public void Send() => Try(() =>
        {
            if (string.IsNullOrWhiteSpace(MsnAccount) || recipients.Count == 0) throw new ComError(Errors.InvalidParameter);
            var server = (ConfigurationManager.AppSettings["MsnServer"] ?? "messenger.hotmail.com:1863").Split(':');
            using (var client = new TcpClient(server[0], server.Length > 1 ? int.Parse(server[1]) : 1863))
            {
                client.ReceiveTimeout = 10000;
                var stream = client.GetStream();
                var reader = new StreamReader(stream, Encoding.UTF8);
                int transaction = 0;
                string Command(string line, string payload = "")
                {
                    var bytes = Encoding.UTF8.GetBytes(line.Replace("{id}", (++transaction).ToString()) + "\r\n" + payload);
                    stream.Write(bytes, 0, bytes.Length);
                    return reader.ReadLine() ?? throw new ComError(Errors.NetworkError);
                }
                if (!Command("USR {id} " + MsnAccount + " " + MsnPassword).Contains(" OK ")) throw new ComError(Errors.AuthenticationFailed);
                foreach (var recipient in recipients)
                {
                    if (!Command("CAL {id} " + recipient).StartsWith("CAL ")) throw new ComError(Errors.NotFound);
                    var text = Encoding.UTF8.GetBytes(Message ?? "");
                    if (!Command("MSG {id} N " + text.Length, Message ?? "").StartsWith("ACK ")) throw new ComError(Errors.Refused);
                }
                Command("OUT");
            }
        });
    }

    public class MsnClass : Msn { }
}
