// Stand-in for an SMS provider's SMSC, which cannot be had here: not a real SMSC, only a plain SMPP 3.4 server for
// tests and tries. It accepts binds of the accounts it is given, answers submit_sm with message ids, records each
// submitted message, reports every message delivered to query_sm, and hands a submitted message on (deliver_sm) to
// each bound receiver or transceiver whose address_range equals the message's destination.
// Start: mono SmscServer.exe <port> <accounts file: "system_id password" a line> <file that submitted messages go to>
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

class Session
{
    public NetworkStream Stream;
    public string AddressRange;
    public bool Receives;
    public int Sequence;

    public void Write(uint command, uint status, uint number, byte[] body)
    {
        var pdu = new[] { (uint)(16 + body.Length), command, status, number }
            .SelectMany(v => BitConverter.GetBytes(v).Reverse()).Concat(body).ToArray();
        lock (this) Stream.Write(pdu, 0, pdu.Length);
    }
}

static class SmscServer
{
    static readonly List<Session> Bound = new List<Session>();
    static int messageId;
    static string accounts, submitted;

    static void Main(string[] args)
    {
        accounts = args[1];
        submitted = args[2];
        var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[0]));
        listener.Start();
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Serve(client)) { IsBackground = true }.Start();
        }
    }

    static byte[] C(string text) => Encoding.ASCII.GetBytes(text + "\0");

    static string Text(byte[] body, ref int at)
    {
        int end = Array.IndexOf(body, (byte)0, at);
        var text = Encoding.ASCII.GetString(body, at, end - at);
        at = end + 1;
        return text;
    }

    static void Serve(TcpClient client)
    {
        var session = new Session { Stream = client.GetStream() };
        try
        {
            while (true)
            {
                var header = Read(session.Stream, 16);
                uint U(int i) => (uint)(header[i] << 24 | header[i + 1] << 16 | header[i + 2] << 8 | header[i + 3]);
                uint command = U(4), number = U(12);
                var body = Read(session.Stream, (int)U(0) - 16);
                int at = 0;
                switch (command)
                {
                    case 1: case 2: case 9:            // bind_receiver, bind_transmitter, bind_transceiver
                        string id = Text(body, ref at), password = Text(body, ref at);
                        Text(body, ref at);
                        at += 3;
                        // A real SMSC reads address_range as a regular expression, but here it is
                        // kept as one address and later compared for equality only.
                        session.AddressRange = Text(body, ref at);
                        bool known = File.ReadAllLines(accounts).Any(line => line.Trim() == id + " " + password);
                        // An unknown system_id and a wrong password both get status 0x0E, while
                        // SMPP 3.4 gives an unknown system_id a code of its own (0x0F).
                        session.Write(command | 0x80000000, known ? 0u : 0x0Eu, number, C("SMSC"));
                        if (!known) return;
                        session.Receives = command != 2;
                        lock (Bound) Bound.Add(session);
                        break;
                    case 4:                            // submit_sm
                        Text(body, ref at);
                        at += 2;
                        var source = Text(body, ref at);
                        at += 2;
                        var destination = Text(body, ref at);
                        at += 3; Text(body, ref at); Text(body, ref at);
                        byte coding = body[at + 2];
                        // Only short_message is read, so a text that a real SMSC would take from
                        // the message_payload TLV, with sm_length 0, is recorded and passed on as
                        // empty.
                        var data = body.Skip(at + 5).Take(body[at + 4]).ToArray();
                        var reference = Interlocked.Increment(ref messageId).ToString("D8");
                        var text = (coding & 0x0F) == 8 ? Encoding.BigEndianUnicode.GetString(data) : Encoding.GetEncoding(28591).GetString(data);
                        lock (Bound) File.AppendAllText(submitted, reference + " " + source + " -> " + destination + ": " + text + "\n");
                        session.Write(0x80000004, 0, number, C(reference));
                        List<Session> receivers;
                        lock (Bound) receivers = Bound.Where(b => b.Receives && b.AddressRange == destination).ToList();
                        foreach (var receiver in receivers)
                            receiver.Write(5, 0, (uint)Interlocked.Increment(ref receiver.Sequence), body);
                        break;
                    case 3:                            // query_sm: every message counts as delivered
                        var queried = Text(body, ref at);
                        session.Write(0x80000003, 0, number, C(queried).Concat(C(DateTime.UtcNow.ToString("yyMMddHHmmss") + "000+")).Concat(new byte[] { 2, 0 }).ToArray());
                        break;
                    case 0x15:                         // enquire_link
                        session.Write(0x80000015, 0, number, new byte[0]);
                        break;
                    case 6:                            // unbind
                        session.Write(0x80000006, 0, number, new byte[0]);
                        return;
                    default:
                        if ((command & 0x80000000) == 0) session.Write(0x80000000, 3, number, new byte[0]);
                        break;
                }
            }
        }
        catch (IOException) { }
        finally
        {
            lock (Bound) Bound.Remove(session);
            client.Close();
        }
    }

    static byte[] Read(Stream s, int count)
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
}
