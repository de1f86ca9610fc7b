/*
 * Runs a DNS query from a web form through the ASOCKETLib DnsServer object and prints each
 * returned record as text. On first load the page fills its fields with sample values and the
 * component's build and module strings. A Lookup click clears the component, sets the server,
 * queries the host for records of any type, then walks the result list with GetFirstRecord and
 * GetNextRecord until LastError turns nonzero. GetDnsRecordInfo turns each record into labeled
 * lines. The status line shows the lookup's own error code, not the code that ended the walk.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
    public partial class dns : System.Web.UI.Page
    {
        /// <summary>
        /// ASP.NET builds a new Page object for each request, so this component starts fresh on
        /// every postback and only the control values carry over.
        /// </summary>
        public DnsServer objDnsServer = new DnsServer();
        /// <summary>
        /// Supplies the ANY type passed to Lookup and the record type codes that GetDnsRecordInfo
        /// compares against.
        /// </summary>
        public SocketConstants objConstants = new SocketConstants();

        protected void Page_Load(object sender, EventArgs e)
        {
            // Sample values are written only on the first request; on postbacks the fields keep
            // what the user typed, which the click handler then reads.
            if (!IsPostBack)
            {
                ctlInfo.Text = "Build: " + objDnsServer.Build + "; Module: " + objDnsServer.Module;
                ctlDnsServer.Text = "ns1.dns-host.example";
                ctlHost.Text = "demo-site.example";
                ctlResult.Text = "";
                ctlQueryResults.Text = "";
            }
        }

        protected void ctlLookup_Click(object sender, EventArgs e)
        {
            // Cleared first so that a failed lookup does not leave the previous query's records on
            // screen.
            ctlQueryResults.Text = "";

            // Follows the reset, configure, run order used on every page here: Clear, then Server,
            // then Lookup.
            objDnsServer.Clear();

            objDnsServer.Server = ctlDnsServer.Text;
            objDnsServer.Lookup(ctlHost.Text, objConstants.asDNS_TYPE_ANY);
            // Captured once because LastError keeps changing during the record walk below, and rc
            // must keep the lookup's status for the final message.
            int rc = objDnsServer.LastError;

            if (rc == 0)
            {
                DnsRecord objDnsRecord = (DnsRecord)objDnsServer.GetFirstRecord();
                // The end of the list is detected through LastError alone. With three records the
                // body runs three times, and the fourth fetch sets the error that stops the loop.
                while (objDnsServer.LastError == 0)
                {
                    ctlQueryResults.Text = ctlQueryResults.Text + GetDnsRecordInfo(objDnsRecord);

                    objDnsRecord = (DnsRecord)objDnsServer.GetNextRecord();
                }
            }

            ctlResult.Text = rc + ": " + objDnsServer.GetErrorDescription(rc);
        }

        /// <summary>
        /// Builds aligned label lines for one record. The if checks are independent, but Type holds
        /// one value, so at most one block matches. An unlisted type produces only the TTL line,
        /// and every block ends with a blank line that separates records.
        /// </summary>
        private String GetDnsRecordInfo(DnsRecord objDnsRecord)
        {
            String sResult = "";

            if (objDnsRecord.Type == objConstants.asDNS_TYPE_A)
            {
                sResult = sResult + "Type             : A\r\n";
                sResult = sResult + "Name             : " + objDnsRecord.Name + "\r\n";
                sResult = sResult + "IPv4 Address     : " + objDnsRecord.Address + "\r\n";
            }

            if (objDnsRecord.Type == objConstants.asDNS_TYPE_AAAA)
            {
                sResult = sResult + "Type             : AAAA\r\n";
                sResult = sResult + "Name             : " + objDnsRecord.Name + "\r\n";
                sResult = sResult + "IPv6 Address     : " + objDnsRecord.Address + "\r\n";
            }

            if (objDnsRecord.Type == objConstants.asDNS_TYPE_CNAME)
            {
                sResult = sResult + "Type             : CNAME\r\n";
                sResult = sResult + "Name             : " + objDnsRecord.Name + "\r\n";
                // CNAME, like PTR below, takes its target from the Address property.
                sResult = sResult + "Alias            : " + objDnsRecord.Address + "\r\n";
            }

            // MX shows Preference and MailExchange instead of Address.
            if (objDnsRecord.Type == objConstants.asDNS_TYPE_MX)
            {
                sResult = sResult + "Type             : MX\r\n";
                sResult = sResult + "Name             : " + objDnsRecord.Name + "\r\n";
                sResult = sResult + "Preference       : " + objDnsRecord.Preference + "\r\n";
                sResult = sResult + "Mail Exchange    : " + objDnsRecord.MailExchange + "\r\n";
            }

            if (objDnsRecord.Type == objConstants.asDNS_TYPE_NS)
            {
                sResult = sResult + "Type             : NS\r\n";
                sResult = sResult + "Name             : " + objDnsRecord.Name + "\r\n";
                sResult = sResult + "Name Server      : " + objDnsRecord.NameServer + "\r\n";
            }

            if (objDnsRecord.Type == objConstants.asDNS_TYPE_PTR)
            {
                sResult = sResult + "Type             : PTR\r\n";
                sResult = sResult + "Name             : " + objDnsRecord.Name + "\r\n";
                sResult = sResult + "Host             : " + objDnsRecord.Address + "\r\n";
            }

            if (objDnsRecord.Type == objConstants.asDNS_TYPE_SOA)
            {
                sResult = sResult + "Type             : SOA\r\n";
                sResult = sResult + "Name             : " + objDnsRecord.Name + "\r\n";
                sResult = sResult + "Name Server      : " + objDnsRecord.NameServer + "\r\n";
                sResult = sResult + "MailBox          : " + objDnsRecord.MailBox + "\r\n";
                sResult = sResult + "Serial           : " + objDnsRecord.SerialNumber + "\r\n";
                sResult = sResult + "Refresh          : " + objDnsRecord.RefreshInterval + "\r\n";
                sResult = sResult + "Retry Interval   : " + objDnsRecord.RetryInterval + "\r\n";
                sResult = sResult + "Expiration Limit : " + objDnsRecord.ExpirationLimit + "\r\n";
                sResult = sResult + "Minimum TTL      : " + objDnsRecord.MinimumTTL + "\r\n";
            }

            sResult = sResult + "TTL              : " + objDnsRecord.Ttl + "\r\n\r\n";

            return sResult;
        }
    }
}
