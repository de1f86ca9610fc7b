// Replacement for the AXmsCtrl COM library (not the original): an SMPP 3.4 client (ESME) that sends short messages,
// asks for their delivery state and receives messages.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace AXmsCtrl
{
    public class SmsProtocolSmpp : SmsProtocol
    {
        const uint BindReceiver = 1, BindTransmitter = 2, QuerySm = 3, SubmitSm = 4, DeliverSm = 5, Unbind = 6,
            BindTransceiver = 9, EnquireLink = 0x15, GenericNack = 0x80000000, Response = 0x80000000;
        static readonly SmsConstants Constants = new SmsConstants();

        TcpClient client;
        NetworkStream stream;
        Thread reader;
        uint sequence;
        readonly Dictionary<uint, (uint Status, byte[] Body)> responses = new Dictionary<uint, (uint, byte[])>();
        readonly List<SmsMessage> received = new List<SmsMessage>();
        int next;

        public string Server { get; set; } = "";
        public int ServerPort { get; set; } = 2775;
        public string SystemID { get; set; } = "";
        public string SystemPassword { get; set; } = "";
        /// <summary>asSMPPMODE_TRANSCEIVER, _TRANSMITTER or _RECEIVER.</summary>
        public int SystemMode { get; set; }
        /// <summary>The interface version of the bind: 0x33 (3.3), 0x34 (3.4) or 0x50 (5.0).</summary>
        public int SystemVersion { get; set; } = 0x34;
        public string SystemType { get; set; } = "";
        public string AddressRange { get; set; } = "";
        public string SystemSourceAddress { get; set; } = "";
        /// <summary>How long to wait for an answer, in milliseconds.</summary>
        public int ServerTimeout { get; set; } = 10000;
        /// <summary>Seconds between enquire_link requests while connected (0: none).</summary>
        public int ServerKeepAlive { get; set; } = 30;
        /// <summary>Messages a second at most (0: no limit).</summary>
        public int SystemThroughput { get; set; }
        /// <summary>The data_coding of text messages (0: the SMSC's default alphabet).</summary>
        public int SystemCharSet { get; set; }
        public int SystemSourceTON { get; set; }
        public int SystemSourceNPI { get; set; }
        public int SystemDestinationTON { get; set; } = 1;
        public int SystemDestinationNPI { get; set; } = 1;

        public bool IsConnected => client != null && client.Connected;

        protected override string[] ProviderSettings => new[] { "Server", "ServerPort", "SystemID", "SystemPassword", "SystemMode",
            "SystemVersion", "SystemType", "AddressRange", "SystemSourceAddress", "ServerTimeout", "ServerKeepAlive", "SystemThroughput",
            "SystemCharSet", "SystemSourceTON", "SystemSourceNPI", "SystemDestinationTON", "SystemDestinationNPI" };

        public override void Clear()
        {
            Close();
            var fresh = new SmsProtocolSmpp();
            foreach (var name in ProviderSettings) GetType().GetProperty(name).SetValue(this, fresh.GetType().GetProperty(name).GetValue(fresh));
            LogFile = "";
            base.Clear();
        }

        /// <summary>Connects and binds as SystemMode says.</summary>
        public void Connect() => Try(() =>
        {
            Close();
            client = new TcpClient();
            client.Connect(Server, ServerPort);
            stream = client.GetStream();
            received.Clear();
            next = 0;
            reader = new Thread(Read) { IsBackground = true };
            reader.Start();
            uint command = SystemMode == Constants.asSMPPMODE_RECEIVER ? BindReceiver
                : SystemMode == Constants.asSMPPMODE_TRANSMITTER ? BindTransmitter : BindTransceiver;
            var status = Request(command, CString(SystemID), CString(SystemPassword), CString(SystemType),
                new[] { (byte)SystemVersion, (byte)SystemSourceTON, (byte)SystemSourceNPI }, CString(AddressRange)).Status;
            if (status != 0) throw new ComError(status == 0x0E || status == 0x0F || status == 0x0D ? Errors.AuthenticationFailed : Errors.Refused);
        }, Close);

        /// <summary>Unbinds and closes the connection.</summary>
        public void Disconnect() => Try(() =>
        {
            if (!IsConnected) throw new ComError(Errors.NotConnected);
            try { Request(Unbind); }
            finally { Close(); }
        });

        /// <summary>Submits the message (an SmsMessage); returns the reference the SMSC gave it.</summary>
        public object Send(ref object message)
        {
            var sms = message as SmsMessage;
            return Try(() =>
            {
                if (sms == null || string.IsNullOrWhiteSpace(sms.Recipient)) throw new ComError(Errors.InvalidParameter);
                if (SystemThroughput > 0) Thread.Sleep(1000 / SystemThroughput);
                var (coding, esm, data) = Encode(sms);
                var answer = Request(SubmitSm, CString(""), new[] { (byte)SystemSourceTON, (byte)SystemSourceNPI }, CString(SystemSourceAddress),
                    new[] { (byte)SystemDestinationTON, (byte)SystemDestinationNPI }, CString(sms.Recipient),
                    new byte[] { esm, 0, 0 }, CString(""), CString(""),
                    new byte[] { (byte)(sms.RequestDeliveryStatus != 0 ? 1 : 0), 0, coding, 0, (byte)data.Length }, data);
                if (answer.Status != 0) throw new ComError(Errors.Refused);
                return (object)ReadCString(answer.Body, 0);
            }, "");
        }

        /// <summary>Asks the SMSC for the state of a sent message. The second argument's meaning is not visible to the
        /// callers' code: the state is always asked for.</summary>
        public SmsDeliveryStatus QueryStatus(string reference, int option) => Try(() =>
        {
            var answer = Request(QuerySm, CString(reference), new[] { (byte)SystemSourceTON, (byte)SystemSourceNPI }, CString(SystemSourceAddress));
            if (answer.Status != 0) throw new ComError(Errors.NotFound);
            int at = answer.Body.ToList().IndexOf(0) + 1;
            var finalDate = ReadCString(answer.Body, at);
            return new SmsDeliveryStatus(answer.Body[at + finalDate.Length + 1], finalDate);
        });

        /// <summary>The first message received since Connect; LastError is set when there is none.</summary>
        public SmsMessage GetFirstMessage()
        {
            next = 0;
            return GetNextMessage();
        }

        public SmsMessage GetNextMessage()
        {
            lock (received)
            {
                LastError = next < received.Count ? 0 : Errors.NoMoreItems;
                return LastError == 0 ? received[next++] : null;
            }
        }

        (byte Coding, byte Esm, byte[] Data) Encode(SmsMessage sms)
        {
            var c = Constants;
            int f = sms.Format;
            bool unicode = f == c.asMESSAGEFORMAT_UNICODE || f == c.asMESSAGEFORMAT_UNICODE_FLASH || f == c.asMESSAGEFORMAT_UNICODE_MULTIPART;
            bool flash = f == c.asMESSAGEFORMAT_TEXT_FLASH || f == c.asMESSAGEFORMAT_UNICODE_FLASH;
            if (f == c.asMESSAGEFORMAT_DATA || f == c.asMESSAGEFORMAT_DATA_UDH)
                return (4, (byte)(f == c.asMESSAGEFORMAT_DATA_UDH ? 0x40 : 0), Hex(sms.Data));
            var data = unicode ? Encoding.BigEndianUnicode.GetBytes(sms.Data ?? "") : Encoding.GetEncoding(28591).GetBytes(sms.Data ?? "");
            if (data.Length > 254) throw new ComError(Errors.InvalidParameter);
            return ((byte)((unicode ? 8 : SystemCharSet) | (flash ? 0x10 : 0)), 0, data);
        }

        static byte[] Hex(string text)
        {
            var digits = new string((text ?? "").Where(Uri.IsHexDigit).ToArray());
            if (digits.Length % 2 != 0) throw new ComError(Errors.InvalidParameter);
            return Enumerable.Range(0, digits.Length / 2).Select(i => Convert.ToByte(digits.Substring(i * 2, 2), 16)).ToArray();
        }

        static byte[] CString(string text) => Encoding.ASCII.GetBytes((text ?? "") + "\0");

        static string ReadCString(byte[] data, int at)
        {
            int end = Array.IndexOf(data, (byte)0, at);
            return Encoding.ASCII.GetString(data, at, (end < 0 ? data.Length : end) - at);
        }

        /// <summary>Sends a request and waits for its response.</summary>
        (uint Status, byte[] Body) Request(uint command, params byte[][] body)
        {
            if (stream == null) throw new ComError(Errors.NotConnected);
            uint number;
            lock (responses) number = ++sequence;
            Write(command, 0, number, body.SelectMany(b => b).ToArray());
            var deadline = DateTime.UtcNow.AddMilliseconds(ServerTimeout);
            lock (responses)
                while (true)
                {
                    if (responses.TryGetValue(number, out var answer)) { responses.Remove(number); return answer; }
                    if (reader == null || !reader.IsAlive) throw new ComError(Errors.NetworkError);
                    var left = deadline - DateTime.UtcNow;
                    if (left <= TimeSpan.Zero) throw new ComError(Errors.Timeout);
                    Monitor.Wait(responses, left);
                }
        }

        void Write(uint command, uint status, uint number, byte[] body)
        {
            var pdu = new[] { (uint)(16 + body.Length), command, status, number }
                .SelectMany(v => Enumerable.Reverse(BitConverter.GetBytes(v))).Concat(body).ToArray();
            lock (stream) stream.Write(pdu, 0, pdu.Length);
            Log("> " + command.ToString("x8") + " seq " + number + " status " + status);
        }

        /// <summary>Reads the PDUs the SMSC sends: responses for Request, deliver_sm and enquire_link answered here.</summary>
        void Read()
        {
            var s = stream;
            var c = client;
            DateTime lastKeepAlive = DateTime.UtcNow;
            try
            {
                while (true)
                {
                    if (ServerKeepAlive > 0 && (DateTime.UtcNow - lastKeepAlive).TotalSeconds >= ServerKeepAlive)
                    {
                        lastKeepAlive = DateTime.UtcNow;
                        lock (responses) Write(EnquireLink, 0, ++sequence, new byte[0]);
                    }
                    if (!c.Client.Poll(200000, SelectMode.SelectRead)) continue;
                    var header = ReadBytes(s, 16);
                    uint U(int at) => (uint)(header[at] << 24 | header[at + 1] << 16 | header[at + 2] << 8 | header[at + 3]);
                    uint length = U(0), command = U(4), status = U(8), number = U(12);
                    var body = ReadBytes(s, (int)length - 16);
                    Log("< " + command.ToString("x8") + " seq " + number + " status " + status);
                    if (command == (EnquireLink | Response)) continue;   // the answer to our keep-alive
                    if ((command & Response) != 0)
                        lock (responses) { responses[number] = (status, body); Monitor.PulseAll(responses); }
                    else if (command == DeliverSm) { Receive(body); Write(DeliverSm | Response, 0, number, CString("")); }
                    else if (command == EnquireLink) Write(EnquireLink | Response, 0, number, new byte[0]);
                    else if (command == Unbind) { Write(Unbind | Response, 0, number, new byte[0]); break; }
                    else Write(GenericNack, 3, number, new byte[0]);
                }
            }
            catch (Exception) { }      // the connection ended or was closed: Request then reports it
            lock (responses) Monitor.PulseAll(responses);
        }

        /// <summary>Keeps a deliver_sm's message for GetFirstMessage/GetNextMessage.</summary>
        void Receive(byte[] body)
        {
            int at = 0;
            string Text() { var t = ReadCString(body, at); at += t.Length + 1; return t; }
            Text();                               // service_type
            at += 2; var sender = Text();         // source TON, NPI, address
            at += 2; var recipient = Text();      // destination TON, NPI, address
            byte esm = body[at];
            at += 3; Text(); Text();              // esm_class, protocol_id, priority; schedule, validity
            byte coding = body[at + 2];
            int length = body[at + 4];
            var data = body.Skip(at + 5).Take(length).ToArray();
            var c = Constants;
            bool binary = (coding & 0x0F) == 4 || (esm & 0x40) != 0;
            var message = new SmsMessage
            {
                Sender = sender, Recipient = recipient, Time = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"),
                Format = binary ? c.asMESSAGEFORMAT_DATA : (coding & 0x0F) == 8 ? c.asMESSAGEFORMAT_UNICODE : c.asMESSAGEFORMAT_TEXT,
                Data = binary ? BitConverter.ToString(data).Replace("-", "")
                    : (coding & 0x0F) == 8 ? Encoding.BigEndianUnicode.GetString(data) : Encoding.GetEncoding(28591).GetString(data),
            };
            lock (received) received.Add(message);
        }

        static byte[] ReadBytes(Stream s, int count)
        {
            var data = new byte[count];
            for (int done = 0; done < count;)
            {
                int n = s.Read(data, done, count - done);
                if (n == 0) throw new IOException("closed");
                done += n;
            }
            return data;
        }

        void Close()
        {
            client?.Close();
            client = null;
            stream = null;
            reader?.Join(1000);
            reader = null;
            lock (responses) responses.Clear();
        }
    }

    public class SmsProtocolSmppClass : SmsProtocolSmpp { }
}
