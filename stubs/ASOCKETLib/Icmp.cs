// Replacement for the ASOCKETLib COM library (not the original): ICMP echo (ping).
using System.Net.NetworkInformation;

namespace ASOCKETLib
{
    public class Icmp : ComBase
    {
        public int Ttl { get; set; } = 128;
        public int LastDuration { get; private set; }
        public int LastTtl { get; private set; }

        public override void Clear()
        {
            Ttl = 128;
            LastDuration = LastTtl = 0;
            base.Clear();
        }

        /// <summary>Sends one echo request and waits up to timeout ms for the reply.</summary>
        public void Ping(string host, int timeout) => Try(() =>
        {
            LastDuration = LastTtl = 0;
            if (string.IsNullOrWhiteSpace(host)) throw new ComError(Errors.InvalidParameter);
            using (var ping = new System.Net.NetworkInformation.Ping())
            {
                var reply = ping.Send(host, timeout, new byte[32], new PingOptions(Ttl, false));
                if (reply.Status == IPStatus.TimedOut) throw new ComError(Errors.Timeout);
                if (reply.Status != IPStatus.Success) throw new ComError(Errors.Unreachable);
                LastDuration = (int)reply.RoundtripTime;
                LastTtl = reply.Options?.Ttl ?? 0;
            }
        });
    }

    public class IcmpClass : Icmp { }
}
