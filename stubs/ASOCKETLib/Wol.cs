// Replacement for the ASOCKETLib COM library (not the original): Wake-on-LAN.
using System;
using System.Configuration;
using System.Globalization;
using System.Linq;
using System.Net.Sockets;

namespace ASOCKETLib
{
    public class WOL : ComBase
    {
        /// <summary>Sends the magic packet (6 x 0xFF, then the MAC 16 times) by UDP to port 9 of the broadcast address,
        /// or of the address that the program's appSettings entry WakeOnLanAddress names.</summary>
        public void WakeUp(string mac) => Try(() =>
        {
            var hex = new string((mac ?? "").Where(c => c != '-' && c != ':' && c != '.' && c != ' ').ToArray());
            if (hex.Length != 12 || !hex.All(Uri.IsHexDigit)) throw new ComError(Errors.InvalidParameter);
            var packet = new byte[102];
            for (int i = 0; i < 6; i++) packet[i] = 0xFF;
            for (int i = 6; i < 102; i++) packet[i] = byte.Parse(hex.Substring((i - 6) % 6 * 2, 2), NumberStyles.HexNumber);
            using (var udp = new UdpClient { EnableBroadcast = true })
                udp.Send(packet, packet.Length, ConfigurationManager.AppSettings["WakeOnLanAddress"] ?? "255.255.255.255", 9);
        });
    }

    public class WOLClass : WOL { }
}
