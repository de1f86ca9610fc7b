// Replacement for the ASOCKETLib COM library (not the original): a TFTP client that downloads a file (RFC 1350).
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace ASOCKETLib
{
    public class TftpServer : ComBase
    {
        public int HostPort { get; set; } = 69;
        /// <summary>-1: octet mode; 0: netascii.</summary>
        public int BinaryTransfer { get; set; } = -1;

        public override void Clear()
        {
            HostPort = 69;
            BinaryTransfer = -1;
            base.Clear();
        }

        /// <summary>Reads remote file from the server and writes it to the local path once it has all come.</summary>
        public void Get(string host, string remote, string local) => Try(() =>
        {
            if (string.IsNullOrEmpty(host) || string.IsNullOrEmpty(remote) || string.IsNullOrEmpty(local))
                throw new ComError(Errors.InvalidParameter);
            var server = Dns.GetHostAddresses(host)[0];
            var content = new MemoryStream();
            using (var udp = new UdpClient(server.AddressFamily))
            {
                udp.Client.ReceiveTimeout = 3000;
                var request = Encoding.ASCII.GetBytes("\0\u0001" + remote + "\0" + (BinaryTransfer != 0 ? "octet" : "netascii") + "\0");
                byte[] last = request;
                var to = new IPEndPoint(server, HostPort);
                ushort block = 1;
                for (int tries = 0; ; )
                {
                    udp.Send(last, last.Length, to);
                    byte[] packet;
                    var from = new IPEndPoint(IPAddress.Any, 0);
                    try { packet = udp.Receive(ref from); }
                    catch (SocketException e) when (e.SocketErrorCode == SocketError.TimedOut && ++tries < 5) { continue; }
                    int opcode = packet.Length >= 4 ? packet[0] << 8 | packet[1] : 0;
                    int number = packet.Length >= 4 ? packet[2] << 8 | packet[3] : 0;
                    if (opcode == 5) throw new ComError(number == 1 ? Errors.NotFound : Errors.Refused);
                    if (opcode != 3) throw new ComError(Errors.ProtocolError);
                    to = from;      // the server answers from a port of its own for the transfer
                    tries = 0;
                    if (number == block)
                    {
                        content.Write(packet, 4, packet.Length - 4);
                        block++;
                    }
                    last = new byte[] { 0, 4, packet[2], packet[3] };
                    if (number == (ushort)(block - 1) && packet.Length < 516)
                    {
                        udp.Send(last, last.Length, to);
                        break;
                    }
                }
            }
            File.WriteAllBytes(local, content.ToArray());
        });
    }

    public class TftpServerClass : TftpServer { }
}
