// Replacement for the AXmsCtrl COM library (not the original): sends a page through an SNPP server (RFC 1861).
using System.IO;
using System.Net.Sockets;
using System.Text;

namespace AXmsCtrl
{
    public class PagerMessage
    {
        /// <summary>The pager's id.</summary>
        public string Recipient { get; set; } = "";
        public string Data { get; set; } = "";

        public void Clear() { Recipient = Data = ""; }
    }

    public class PagerMessageClass : PagerMessage { }

    public class PagerProtocolSnpp : SmsProtocol
    {
        public string Server { get; set; } = "";
        public int ServerPort { get; set; } = 444;
        /// <summary>How long to wait for each answer, in milliseconds.</summary>
        public int ServerTimeout { get; set; } = 10000;
        /// <summary>The server's last answer.</summary>
        public string ProviderResponse { get; private set; } = "";

        protected override string[] ProviderSettings => new[] { "Server", "ServerPort", "ServerTimeout" };

        public override void Clear()
        {
            Server = ProviderResponse = LogFile = "";
            ServerPort = 444;
            ServerTimeout = 10000;
            base.Clear();
        }

        /// <summary>PAGE the recipient, MESS the text, SEND, QUIT; each must be answered with a 2xx code.</summary>
        public void Send(ref object message)
        {
            var page = message as PagerMessage;
            ProviderResponse = "";
            Try(() =>
            {
                if (page == null || string.IsNullOrWhiteSpace(page.Recipient)) throw new ComError(Errors.InvalidParameter);
                using (var client = new TcpClient())
                {
                    if (!client.ConnectAsync(Server, ServerPort).Wait(ServerTimeout)) throw new ComError(Errors.Timeout);
                    client.ReceiveTimeout = ServerTimeout;
                    var stream = client.GetStream();
                    var reader = new StreamReader(stream, Encoding.ASCII);
                    string Answer()
                    {
                        ProviderResponse = reader.ReadLine() ?? throw new ComError(Errors.NetworkError);
                        Log("< " + ProviderResponse);
                        if (!ProviderResponse.StartsWith("2")) throw new ComError(Errors.Refused);
                        return ProviderResponse;
                    }
                    Answer();
                    foreach (var line in new[] { "PAGE " + page.Recipient, "MESS " + (page.Data ?? "").Replace("\r", " ").Replace("\n", " "), "SEND" })
                    {
                        Log("> " + line);
                        var bytes = Encoding.ASCII.GetBytes(line + "\r\n");
                        stream.Write(bytes, 0, bytes.Length);
                        Answer();
                    }
                    var sent = ProviderResponse;
                    var quit = Encoding.ASCII.GetBytes("QUIT\r\n");
                    stream.Write(quit, 0, quit.Length);
                    ProviderResponse = sent;
                }
            });
        }
    }
}
