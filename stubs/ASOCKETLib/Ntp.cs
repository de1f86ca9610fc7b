// Replacement for the ASOCKETLib COM library (not the original): asks an NTP server for the time (SNTP, RFC 4330).
using System;
using System.Net;
using System.Net.Sockets;

namespace ASOCKETLib
{
    public class Ntp : ComBase
    {
        static readonly DateTime Era = new DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc);
        DateTime time;

        public int Year => time.Year;
        public int Month => time.Month;
        public int Day => time.Day;
        public int Hour => time.Hour;
        public int Minute => time.Minute;
        public int Second => time.Second;
        /// <summary>Server time less local time, in whole seconds.</summary>
        public int LocalOffsetSeconds { get; private set; }

        public override void Clear()
        {
            time = default(DateTime);
            LocalOffsetSeconds = 0;
            base.Clear();
        }

        /// <summary>Asks the server on UDP port 123; the time is kept as local time.</summary>
        public void GetTime(string server) => Try(() =>
        {
            if (string.IsNullOrWhiteSpace(server)) throw new ComError(Errors.InvalidParameter);
            using (var udp = new UdpClient())
            {
                udp.Client.ReceiveTimeout = 5000;
                udp.Connect(server, 123);
                var request = new byte[48];
                request[0] = 0x1B;   // version 3, client
                var sent = DateTime.UtcNow;
                udp.Send(request, request.Length);
                var remote = new IPEndPoint(IPAddress.Any, 0);
                var answer = udp.Receive(ref remote);
                var arrived = DateTime.UtcNow;
                int mode = answer.Length >= 48 ? answer[0] & 7 : 0;
                if (mode != 4 || answer[1] == 0) throw new ComError(Errors.ProtocolError);
                DateTime received = Timestamp(answer, 32), transmitted = Timestamp(answer, 40);
                var offset = ((received - sent) + (transmitted - arrived)).TotalSeconds / 2;
                LocalOffsetSeconds = (int)Math.Round(offset);
                time = transmitted.ToLocalTime();
            }
        });

        static DateTime Timestamp(byte[] data, int at)
        {
            ulong seconds = 0, fraction = 0;
            for (int i = 0; i < 4; i++)
            {
                seconds = seconds << 8 | data[at + i];
                fraction = fraction << 8 | data[at + 4 + i];
            }
            return Era.AddSeconds(seconds + fraction / 4294967296.0);
        }
    }

    public class NtpClass : Ntp { }
}
