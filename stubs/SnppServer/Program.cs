// Stand-in for a paging provider's SNPP server (RFC 1861), which cannot be had here: not a paging network, only a
// plain server that takes PAGE, MESS, SEND and QUIT and records each page sent as "<pager id>: <message>".
// Start: mono SnppServer.exe <port> <file that pages go to>
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

static class SnppServer
{
    static void Main(string[] args)
    {
        var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[0]));
        listener.Start();
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Serve(client, args[1])) { IsBackground = true }.Start();
        }
    }

    static void Serve(TcpClient client, string pages)
    {
        using (client)
        using (var stream = client.GetStream())
        using (var reader = new StreamReader(stream))
        using (var writer = new StreamWriter(stream) { AutoFlush = true, NewLine = "\r\n" })
        {
            string pager = null, message = null;
            writer.WriteLine("220 SNPP stand-in ready");
            for (string line; (line = reader.ReadLine()) != null;)
            {
                int space = line.IndexOf(' ');
                string command = (space < 0 ? line : line.Substring(0, space)).ToUpperInvariant(), argument = space < 0 ? "" : line.Substring(space + 1);
                if (command == "PAGE" && argument != "") { pager = argument; writer.WriteLine("250 Pager ID Accepted"); }
                else if (command == "MESS" && argument != "") { message = argument; writer.WriteLine("250 Message OK"); }
                else if (command == "SEND" && pager != null && message != null)
                {
                    lock (typeof(SnppServer)) File.AppendAllText(pages, pager + ": " + message + "\n");
                    writer.WriteLine("250 Message Sent Successfully");
                    pager = message = null;
                }
                else if (command == "QUIT") { writer.WriteLine("221 OK, Goodbye"); return; }
                else writer.WriteLine(command == "SEND" ? "503 Error, Pager ID or Message Incomplete" : "500 Command Not Implemented");
            }
        }
    }
}
