// Stand-in for a GSM modem, a device that cannot be had here: not a modem, only a program that answers the AT
// commands of text-mode SMS on its standard input and output, which socat joins to a pseudo-terminal (the device).
// Its SIM card asks for the PIN it is given until that PIN is entered; each message sent is recorded, and the
// messages of an inbox file ("sender|time|text" lines) are what AT+CMGL lists, with a "delivered" status report for
// each message sent after AT+CSMP asked for reports. ATD answers CONNECT (a data call).
// Start: socat PTY,link=/dev/ttyGSM0,raw,echo=0 EXEC:"mono GsmModem.exe <pin> <state folder>"
//        (the folder keeps the PIN state between runs, sent.txt and inbox.txt)
using System;
using System.IO;
using System.Linq;
using System.Text;

static class GsmModem
{
    static void Main(string[] args)
    {
        string pin = args[0], folder = args[1], unlocked = Path.Combine(folder, "unlocked");
        var input = Console.OpenStandardInput();
        var output = Console.OpenStandardOutput();
        void Say(string text) { var b = Encoding.ASCII.GetBytes(text); output.Write(b, 0, b.Length); output.Flush(); }
        // one line up to end; null once the input has ended
        string Read(char end)
        {
            var line = new StringBuilder();
            int b;
            while ((b = input.ReadByte()) >= 0 && b != end) if (b != '\n') line.Append((char)b);
            return b < 0 && line.Length == 0 ? null : line.ToString();
        }
        int sent = 0;
        bool reports = false;
        var statusReports = new System.Collections.Generic.List<string>();
        for (string command; (command = Read('\r')) != null;)
        {
            command = command.Trim();
            if (command == "") continue;
            var upper = command.ToUpperInvariant();
            if (upper.StartsWith("AT+CSMP="))
            {
                reports = (int.Parse(command.Substring(8).Split(',')[0]) & 0x20) != 0;
                Say("\r\nOK\r\n");
            }
            else if (upper.StartsWith("ATD"))
                Say("\r\nCONNECT\r\n");        // a data call; what follows is left to the machine's own network
            else if (upper == "AT" || upper == "ATE0" || upper.EndsWith("ATH") || upper.StartsWith("AT+CGDCONT=") || upper.StartsWith("AT+CMGF=") || upper.StartsWith("AT+CSCS=") || upper.StartsWith("AT+CPMS=") || upper.StartsWith("AT+CMGD="))
                Say("\r\nOK\r\n");
            else if (upper == "AT+CPIN?")
                Say(File.Exists(unlocked) ? "\r\n+CPIN: READY\r\n\r\nOK\r\n" : "\r\n+CPIN: SIM PIN\r\n\r\nOK\r\n");
            else if (upper.StartsWith("AT+CPIN="))
            {
                bool right = command.Substring(8).Trim('"') == pin;
                if (right) File.WriteAllText(unlocked, "");
                Say(right ? "\r\nOK\r\n" : "\r\n+CME ERROR: 16\r\n");
            }
            else if (upper.StartsWith("AT+CMGS="))
            {
                Say("\r\n> ");
                var text = Read('\u001A');
                if (!File.Exists(unlocked)) { Say("\r\n+CMS ERROR: 311\r\n"); continue; }
                File.AppendAllText(Path.Combine(folder, "sent.txt"), command.Substring(8).Trim('"') + ": " + text + "\n");
                Say("\r\n+CMGS: " + ++sent + "\r\n\r\nOK\r\n");
                var now = DateTime.Now.ToString("yy/MM/dd,HH:mm:ss") + "+00";
                if (reports) statusReports.Add("6," + sent + ",\"" + command.Substring(8).Trim('"') + "\",145,\"" + now + "\",\"" + now + "\",0");
            }
            else if (upper.StartsWith("AT+CMGL"))
            {
                var inbox = Path.Combine(folder, "inbox.txt");
                var lines = File.Exists(inbox) ? File.ReadAllLines(inbox).Where(l => l.Contains('|')).ToArray() : new string[0];
                Say(string.Concat(lines.Select((l, i) =>
                {
                    var f = l.Split('|');
                    return "\r\n+CMGL: " + (i + 1) + ",\"REC READ\",\"" + f[0] + "\",,\"" + f[1] + "\"\r\n" + f[2];
                })) + string.Concat(statusReports.Select((r, i) => "\r\n+CMGL: " + (lines.Length + i + 1) + ",\"REC READ\"," + r)) + "\r\n\r\nOK\r\n");
            }
            else Say("\r\nERROR\r\n");
        }
    }
}
