// Replacement for the ASOCKETLib COM library (not the original): a RADIUS client that checks a user's password (RFC 2865).
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;

namespace ASOCKETLib
{
    public class Radius : ComBase
    {
        const int AccessRequest = 1, AccessAccept = 2, AccessReject = 3;

        /// <summary>Sends an Access-Request to UDP port 1812: LastError 0 on Access-Accept, AccessRejected on Access-Reject.</summary>
        public void CheckAccess(string server, string user, string password, string secret) => Try(() =>
        {
            if (string.IsNullOrEmpty(server) || string.IsNullOrEmpty(user) || string.IsNullOrEmpty(secret)) throw new ComError(Errors.InvalidParameter);
            var key = Encoding.UTF8.GetBytes(secret);
            var authenticator = new byte[16];
            using (var random = RandomNumberGenerator.Create()) random.GetBytes(authenticator);
            byte id = authenticator[0];
            var attributes = new MemoryStream();
            Attribute(attributes, 1, Encoding.UTF8.GetBytes(user));
            Attribute(attributes, 2, Hide(Encoding.UTF8.GetBytes(password ?? ""), key, authenticator));
            Attribute(attributes, 32, Encoding.UTF8.GetBytes(Dns.GetHostName()));          // NAS-Identifier
            int signatureAt = (int)attributes.Length + 20 + 2;
            Attribute(attributes, 80, new byte[16]);                                        // Message-Authenticator
            var packet = Packet(AccessRequest, id, authenticator, attributes.ToArray());
            using (var hmac = new HMACMD5(key)) Array.Copy(hmac.ComputeHash(packet), 0, packet, signatureAt, 16);

            var to = SnmpBase.EndPoint(server, 1812);
            using (var udp = new UdpClient(to.AddressFamily))
            {
                udp.Client.ReceiveTimeout = 3000;
                for (int attempt = 0; attempt < 3; attempt++)
                {
                    udp.Send(packet, packet.Length, to);
                    try
                    {
                        var from = new IPEndPoint(IPAddress.Any, 0);
                        var answer = udp.Receive(ref from);
                        if (answer.Length < 20 || answer[1] != id) continue;
                        // the answer's authenticator: MD5(code, id, length, request authenticator, attributes, secret)
                        var check = answer.Take(4).Concat(authenticator).Concat(answer.Skip(20)).Concat(key).ToArray();
                        using (var md5 = MD5.Create())
                            if (!md5.ComputeHash(check).SequenceEqual(answer.Skip(4).Take(16))) throw new ComError(Errors.ProtocolError);
                        if (answer[0] == AccessAccept) return;
                        throw new ComError(answer[0] == AccessReject ? Errors.AccessRejected : Errors.ProtocolError);
                    }
                    catch (SocketException e) when (e.SocketErrorCode == SocketError.TimedOut) { }
                }
                throw new ComError(Errors.Timeout);
            }
        });

        static void Attribute(Stream to, int type, byte[] value)
        {
            to.WriteByte((byte)type);
            to.WriteByte((byte)(value.Length + 2));
            to.Write(value, 0, value.Length);
        }

        static byte[] Packet(int code, byte id, byte[] authenticator, byte[] attributes)
        {
            int length = 20 + attributes.Length;
            return new byte[] { (byte)code, id, (byte)(length >> 8), (byte)length }.Concat(authenticator).Concat(attributes).ToArray();
        }

        /// <summary>User-Password: padded to 16-byte blocks, each XORed with MD5(secret + the previous block).</summary>
        static byte[] Hide(byte[] password, byte[] secret, byte[] authenticator)
        {
            var result = new byte[Math.Max(16, (password.Length + 15) / 16 * 16)];
            Array.Copy(password, result, password.Length);
            var previous = authenticator;
            using (var md5 = MD5.Create())
                for (int block = 0; block < result.Length; block += 16)
                {
                    var mask = md5.ComputeHash(secret.Concat(previous).ToArray());
                    for (int i = 0; i < 16; i++) result[block + i] ^= mask[i];
                    previous = result.Skip(block).Take(16).ToArray();
                }
            return result;
        }
    }

    public class RadiusClass : Radius { }
}
