// Replacement for the ASOCKETLib COM library (not the original): a TCP client, raw or speaking the telnet protocol.
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace ASOCKETLib
{
    public class Tcp : ComBase
    {
        const int ReceiveTimeout = 5000;  // ms that ReceiveString waits for the first byte
        const byte IAC = 255, DONT = 254, DO = 253, WONT = 252, WILL = 251, SB = 250, SE = 240;
        static readonly Encoding Text = Encoding.GetEncoding(28591);
        static readonly SocketConstants Constants = new SocketConstants();

        TcpClient client;
        NetworkStream stream;
        readonly MemoryStream received = new MemoryStream();
        int telnetState;      // 0 data, 1 after IAC, 2 after DO/DONT/WILL/WONT, 3 in a subnegotiation, 4 IAC in it
        byte telnetVerb;

        /// <summary>0 = raw TCP; asSOCKET_PROTOCOL_TELNET answers option negotiation and strips it from the data.</summary>
        public int Protocol { get; set; }

        public int ConnectionState => client != null && client.Connected
            ? Constants.asSOCKET_CONNSTATE_CONNECTED : Constants.asSOCKET_CONNSTATE_DISCONNECTED;

        public override void Clear()
        {
            Close();
            Protocol = 0;
            base.Clear();
        }

        public void Connect(string host, int port) => Try(() =>
        {
            Close();
            var c = new TcpClient();
            try { c.Connect(host, port); }
            catch { c.Close(); throw; }
            client = c;
            stream = c.GetStream();
        });

        /// <summary>Sends the text followed by a line break.</summary>
        public void SendString(string text) => Try(() => Send(Text.GetBytes((text ?? "") + "\r\n")));

        /// <summary>-1 when received data waits to be read, else 0.</summary>
        public int HasData() => Try(() => { Pump(0); return received.Length > 0 ? -1 : 0; });

        /// <summary>What has arrived, waiting up to ReceiveTimeout for the first byte.</summary>
        public string ReceiveString() => Try(() =>
        {
            Pump(ReceiveTimeout);
            if (received.Length == 0) throw new ComError(Errors.Timeout);
            var text = Text.GetString(received.ToArray());
            received.SetLength(0);
            return text;
        }, "");

        public void Sleep(int milliseconds) => Thread.Sleep(milliseconds);

        public void Disconnect() => Try(() =>
        {
            if (client == null) throw new ComError(Errors.NotConnected);
            Close();
        });

        void Close()
        {
            client?.Close();
            client = null;
            stream = null;
            received.SetLength(0);
            telnetState = 0;
        }

        void Send(byte[] data)
        {
            if (stream == null) throw new ComError(Errors.NotConnected);
            if (Protocol == Constants.asSOCKET_PROTOCOL_TELNET)
            {
                var escaped = new MemoryStream();
                foreach (var b in data) { if (b == IAC) escaped.WriteByte(IAC); escaped.WriteByte(b); }
                data = escaped.ToArray();
            }
            stream.Write(data, 0, data.Length);
        }

        /// <summary>Reads what the socket holds into the received data, waiting up to wait ms while there is none.</summary>
        void Pump(int wait)
        {
            if (stream == null) throw new ComError(Errors.NotConnected);
            var buffer = new byte[8192];
            while (client.Client.Poll(received.Length == 0 ? wait * 1000 : 0, SelectMode.SelectRead))
            {
                int n = stream.Read(buffer, 0, buffer.Length);
                if (n == 0) break;  // closed by the peer: what came before stays readable
                for (int i = 0; i < n; i++) Take(buffer[i]);
            }
        }

        /// <summary>Keeps a data byte; in telnet mode refuses every option the other side offers or asks for.</summary>
        void Take(byte b)
        {
            if (Protocol != Constants.asSOCKET_PROTOCOL_TELNET) { received.WriteByte(b); return; }
            switch (telnetState)
            {
                case 0:
                    if (b == IAC) telnetState = 1; else received.WriteByte(b);
                    break;
                case 1:
                    if (b == IAC) { received.WriteByte(IAC); telnetState = 0; }
                    else if (b >= WILL && b <= DONT) { telnetVerb = b; telnetState = 2; }
                    else telnetState = b == SB ? 3 : 0;
                    break;
                case 2:
                    byte answer = telnetVerb == DO || telnetVerb == DONT ? WONT : DONT;
                    stream.Write(new[] { IAC, answer, b }, 0, 3);
                    telnetState = 0;
                    break;
                case 3:
                    if (b == IAC) telnetState = 4;
                    break;
                case 4:
                    telnetState = b == SE ? 0 : 3;
                    break;
            }
        }
    }

    public class TcpClass : Tcp { }
}
