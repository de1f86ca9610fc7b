// Replacement for the AXmsCtrl COM library (not the original): short messages through a GSM modem or phone that
// takes AT commands (3GPP TS 27.005, text mode) on a serial device.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace AXmsCtrl
{
    /// <summary>What the protocols that work through a modem or phone share: the device and its SIM card.</summary>
    public abstract class DeviceProtocol : SmsProtocol
    {
        /// <summary>A device from GetDevice, a path, or COM1, COM2, ... (the serial ports /dev/ttyS0, /dev/ttyS1, ...).</summary>
        public string Device { get; set; } = "";
        /// <summary>The line speed in bits a second; 0 leaves the device as it is.</summary>
        public int DeviceSpeed { get; set; }

        public override void Clear()
        {
            Device = LogFile = "";
            DeviceSpeed = 0;
            base.Clear();
        }

        /// <summary>The modems and phones found on this machine: USB and ACM serial devices, and /dev/ttyGSM*.</summary>
        static string[] Devices() => new[] { "ttyUSB*", "ttyACM*", "ttyGSM*" }
            .SelectMany(pattern => Directory.GetFiles("/dev", pattern)).OrderBy(d => d).ToArray();

        public int GetDeviceCount() => Devices().Length;

        public string GetDevice(int index)
        {
            var devices = Devices();
            LastError = index >= 0 && index < devices.Length ? 0 : Errors.NoMoreItems;
            return LastError == 0 ? devices[index] : "";
        }

        /// <summary>Unlocks the SIM card with its PIN, when it asks for one.</summary>
        public void EnterPin(string pin) => Try(() => Session(modem =>
        {
            if (modem.Command("AT+CPIN?").Contains("READY")) return;
            if (modem.Command("AT+CPIN=\"" + pin + "\"", false) != "") throw new ComError(Errors.AuthenticationFailed);
        }));

        /// <summary>Opens the device, runs the work on it and closes it again.</summary>
        private protected void Session(Action<Modem> work)
        {
            using (var stream = OpenDevice()) work(new Modem(stream, Log));
        }

        /// <summary>The device, set up as a modem wants it (raw, no echo, at DeviceSpeed when one is given), after AT and ATE0.</summary>
        private protected FileStream OpenDevice()
        {
            var path = Regex.IsMatch(Device ?? "", "^COM\\d+$", RegexOptions.IgnoreCase) ? "/dev/ttyS" + (int.Parse(Device.Substring(3)) - 1) : LocalPath(Device);
            if (!File.Exists(path)) throw new ComError(Errors.NotFound);
            using (var stty = Process.Start(new ProcessStartInfo("stty", "-F " + path + (DeviceSpeed > 0 ? " " + DeviceSpeed : "") + " raw -echo") { UseShellExecute = false }))
                stty.WaitForExit();
            var stream = new FileStream(path, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1);
            var modem = new Modem(stream, Log);
            modem.Command("AT");
            modem.Command("ATE0");
            return stream;
        }
    }

    public class SmsProtocolGsm : DeviceProtocol
    {
        readonly List<SmsMessage> received = new List<SmsMessage>();

        /// <summary>Where Receive reads: 0 the SIM card, 1 the phone's own memory.</summary>
        public int MessageStorage { get; set; }

        protected override string[] ProviderSettings => new[] { "Device", "DeviceSpeed", "MessageStorage" };

        public override void Clear()
        {
            MessageStorage = 0;
            received.Clear();
            base.Clear();
        }

        /// <summary>Sends the message; returns the reference the network gave it.</summary>
        public object Send(ref object message)
        {
            var sms = message as SmsMessage;
            return Try(() =>
            {
                if (sms == null || string.IsNullOrWhiteSpace(sms.Recipient)) throw new ComError(Errors.InvalidParameter);
                object reference = "";
                Session(modem =>
                {
                    var c = new SmsConstants();
                    bool unicode = sms.Format == c.asMESSAGEFORMAT_UNICODE || sms.Format == c.asMESSAGEFORMAT_UNICODE_FLASH || sms.Format == c.asMESSAGEFORMAT_UNICODE_MULTIPART;
                    modem.Command("AT+CMGF=1");
                    modem.Command("AT+CSMP=" + (sms.RequestDeliveryStatus != 0 ? 49 : 17) + ",167,0,0");   // 49: with a status report
                    modem.Command(unicode ? "AT+CSCS=\"UCS2\"" : "AT+CSCS=\"GSM\"");
                    var data = unicode ? string.Concat(Encoding.BigEndianUnicode.GetBytes(sms.Data ?? "").Select(b => b.ToString("X2"))) : sms.Data ?? "";
                    var answer = modem.Command("AT+CMGS=\"" + sms.Recipient + "\"", true, data + "\u001A");
                    reference = Regex.Match(answer, @"\+CMGS: *(\d+)").Groups[1].Value;
                });
                return reference;
            }, "");
        }

        /// <summary>The state of a sent message, from the status report the network stored for its reference; en route
        /// while there is none.</summary>
        public SmsDeliveryStatus QueryStatus(string reference) => Try(() =>
        {
            SmsDeliveryStatus status = new SmsDeliveryStatus(1, "");
            Session(modem =>
            {
                modem.Command("AT+CMGF=1");
                // a status report: +CMGL: <index>,"<stat>",<fo>,<mr>,"<ra>",<tora>,"<scts>","<dt>",<st>
                foreach (Match m in Regex.Matches(modem.Command("AT+CMGL=\"ALL\""), "\\+CMGL: *\\d+,\"[^\"]*\",\\d+,(\\d+),\"[^\"]*\",\\d+,\"[^\"]*\",\"([^\"]*)\",(\\d+)"))
                    if (m.Groups[1].Value == reference)
                    {
                        int st = int.Parse(m.Groups[3].Value);
                        status = new SmsDeliveryStatus(st < 32 ? 2 : st < 64 ? 1 : 5, st < 32 || st >= 64 ? m.Groups[2].Value : "");
                    }
            });
            return status;
        });

        /// <summary>Reads the messages in MessageStorage; returns how many there are, for GetMessage.</summary>
        public int Receive() => Try(() =>
        {
            received.Clear();
            Session(modem =>
            {
                modem.Command("AT+CMGF=1");
                var store = MessageStorage == 0 ? "SM" : "ME";
                modem.Command("AT+CPMS=\"" + store + "\",\"" + store + "\"");
                var list = modem.Command("AT+CMGL=\"ALL\"");
                foreach (Match m in Regex.Matches(list, "\\+CMGL: *\\d+,\"[^\"]*\",\"([^\"]*)\",[^,\\n]*,\"([^\"]*)\"\\s*\\n([^\\n]*)"))
                    received.Add(new SmsMessage { Sender = m.Groups[1].Value, Time = m.Groups[2].Value, Data = m.Groups[3].Value.TrimEnd('\r') });
            });
            return received.Count;
        });

        public SmsMessage GetMessage(int index)
        {
            LastError = index >= 0 && index < received.Count ? 0 : Errors.NoMoreItems;
            return LastError == 0 ? received[index] : null;
        }

        /// <summary>Deletes the messages in MessageStorage (the argument is the AT+CMGD flag: 1 the read ones ... 4 all).</summary>
        public void DeleteAllMessages(int flag) => Try(() => Session(modem => modem.Command("AT+CMGD=1," + flag)));
    }

    /// <summary>Command and answer on a modem's stream.</summary>
    class Modem
    {
        readonly Stream stream;
        readonly Action<string> log;
        readonly StringBuilder pending = new StringBuilder();

        internal Modem(Stream stream, Action<string> log) { this.stream = stream; this.log = log; }

        /// <summary>Sends a command (and, after the modem's "> " prompt, the text); returns what came before OK.
        /// An ERROR answer throws, unless check is false: then it is returned.</summary>
        internal string Command(string command, bool check = true, string text = null)
        {
            Write(command + "\r");
            if (text != null) { Read(s => s.Contains("> ")); Write(text); }
            var answer = Read(s => Regex.IsMatch(s, "(^|\\n)(OK|CONNECT[^\\n]*|NO CARRIER|ERROR|\\+CM[ES] ERROR:[^\\n]*)\\r?\\n"));
            var failed = Regex.Match(answer, "(^|\\n)(NO CARRIER|ERROR|\\+CM[ES] ERROR:[^\\r\\n]*)");
            if (failed.Success) { if (check) throw new ComError(Errors.Refused); return failed.Groups[2].Value; }
            return check ? answer : "";
        }

        internal void Write(string text)
        {
            log("> " + text.TrimEnd('\r', '\u001A'));
            var bytes = Encoding.ASCII.GetBytes(text);
            stream.Write(bytes, 0, bytes.Length);
            stream.Flush();
        }

        /// <summary>Reads until the text read fits done; up to 10 seconds.</summary>
        string Read(Func<string, bool> done)
        {
            var deadline = DateTime.UtcNow.AddSeconds(10);
            var buffer = new byte[256];
            while (!done(pending.ToString()))
            {
                if (DateTime.UtcNow > deadline) throw new ComError(Errors.Timeout);
                var read = stream.ReadAsync(buffer, 0, buffer.Length);
                if (!read.Wait(deadline - DateTime.UtcNow) || read.Result == 0) throw new ComError(Errors.Timeout);
                pending.Append(Encoding.ASCII.GetString(buffer, 0, read.Result));
            }
            var answer = pending.ToString();
            pending.Clear();
            log("< " + answer.Trim());
            return answer;
        }
    }
}
