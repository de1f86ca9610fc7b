// Stand-in for the messenger service that the Msn object of ASOCKETLib signs in to: not the real service, only a
// plain server that checks the sign-in against an accounts file and records each message it is given.
// Start: mono MsnServer.exe <port> <accounts file: "account password" a line> <file that received messages go to>
// Lines: USR id account password -> "USR id OK account" or "911 id"; CAL id recipient -> "CAL id RINGING";
// MSG id N length + payload -> "ACK id", recorded as "account -> recipient: text"; OUT -> "OUT", then it closes.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

static class MsnServer
{
    static void Main(string[] args)
    {
        var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[0]));
        listener.Start();
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Serve(client, args[1], args[2])).Start();
        }
    }

    static void Serve(TcpClient client, string accounts, string received)
    {
        using (client)
        using (var stream = client.GetStream())
        {
            var reader = new BinaryReader(stream);
            string account = null, recipient = null;
            void Answer(string line) { var b = Encoding.UTF8.GetBytes(line + "\r\n"); stream.Write(b, 0, b.Length); }
            for (string line; (line = ReadLine(reader)) != null;)
            {
                var words = line.Split(' ');
                string id = words.Length > 1 ? words[1] : "0";
                switch (words[0])
                {
                    case "USR":
                        bool known = words.Length == 4 && File.ReadAllLines(accounts).Any(a => a.Trim() == words[2] + " " + words[3]);
                        account = known ? words[2] : null;
                        Answer(known ? "USR " + id + " OK " + words[2] : "911 " + id);
                        break;
                    case "CAL" when account != null && words.Length == 3:
                        recipient = words[2];
                        Answer("CAL " + id + " RINGING");
                        break;
                    case "MSG" when recipient != null && words.Length == 4:
                        var text = Encoding.UTF8.GetString(reader.ReadBytes(int.Parse(words[3])));
                        lock (typeof(MsnServer)) File.AppendAllText(received, account + " -> " + recipient + ": " + text + "\n");
                        Answer("ACK " + id);
                        break;
                    case "OUT":
                        Answer("OUT");
                        return;
                    default:
                        Answer("500 " + id);
                        break;
                }
            }
        }
    }

    static string ReadLine(BinaryReader reader)
    {
        var line = new StringBuilder();
        try
        {
            for (char c; (c = (char)reader.ReadByte()) != '\n';) if (c != '\r') line.Append(c);
        }
        catch (EndOfStreamException) { return null; }
        return line.ToString();
    }
}
