// Replacement for the ASOCKETLib COM library (not the original): the country of an IP address, from Debian's GeoIP
// country data (geoip-database, read by geoiplookup of geoip-bin) and .NET's RegionInfo.
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text.RegularExpressions;

namespace ASOCKETLib
{
    public class IPtoCountry : ComBase
    {
        /// <summary>A host name or IPv4 address.</summary>
        public string Host { get; set; } = "";
        public string CountryName { get; private set; } = "";
        /// <summary>The two-letter ISO 3166 code.</summary>
        public string CountryCode { get; private set; } = "";
        /// <summary>The three-letter ISO 3166 code.</summary>
        public string CountryCodeEx { get; private set; } = "";

        public override void Clear()
        {
            Host = CountryName = CountryCode = CountryCodeEx = "";
            base.Clear();
        }

        public void Query() => Try(() =>
        {
            CountryName = CountryCode = CountryCodeEx = "";
            if (string.IsNullOrWhiteSpace(Host)) throw new ComError(Errors.InvalidParameter);
            if (!IPAddress.TryParse(Host, out var address))
                address = Dns.GetHostAddresses(Host).FirstOrDefault(a => a.AddressFamily == AddressFamily.InterNetwork)
                    ?? throw new ComError(Errors.HostNotFound);
            var lookup = Process.Start(new ProcessStartInfo("geoiplookup", address.ToString())
                { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true });
            var answer = lookup.StandardOutput.ReadToEnd();
            lookup.WaitForExit();
            // "GeoIP Country Edition: US, United States"; an address with no country: "... IP Address not found"
            var match = Regex.Match(answer, @"Country Edition: ([A-Z]{2}), ");
            if (!match.Success) throw new ComError(Errors.NotFound);
            var region = new RegionInfo(match.Groups[1].Value);
            CountryCode = region.TwoLetterISORegionName;
            CountryCodeEx = region.ThreeLetterISORegionName;
            CountryName = region.EnglishName;
        });
    }

    public class IPtoCountryClass : IPtoCountry { }
}
