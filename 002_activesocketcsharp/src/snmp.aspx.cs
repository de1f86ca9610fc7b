/*
 * Reads one SNMP value, or the value after it, from an agent through the ASOCKETLib SnmpManager
 * and shows its type name and value. Both button handlers follow the same chain: set the protocol
 * version from the drop-down, Initialize, Open with agent, community and port, then Get. Each step
 * runs only if every earlier step left LastError at zero, so rc holds the first failure. The
 * GetNext handler then steps once more and writes the new OID back into the text box, so the next
 * click starts from there. Both handlers call Close at the end whatever the result.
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
    public partial class snmp : System.Web.UI.Page
    {
        public SnmpManager objSnmpManager = new SnmpManager();
        public SocketConstants objConstants = new SocketConstants();

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                ctlInfo.Text = "Build: " + objSnmpManager.Build + "; Module: " + objSnmpManager.Module;
                ctlAgent.Text = "localhost";
                // The port is kept as text and parsed with Int32.Parse in both handlers, so a
                // non-numeric entry throws a FormatException instead of producing an error code.
                ctlPort.Text = "161";
                ctlCommunity.Text = "public";
                ctlOID.Text = "system.sysName.0";
                // Items from the markup are dropped so the list holds exactly these two entries.
                // v2c comes first and is therefore selected by default.
                ctlProtocol.Items.Clear();
                ctlProtocol.Items.Add("SNMP v2c");
                ctlProtocol.Items.Add("SNMP v1");
                ctlResult.Text = "";
                ctlDataType.Text = "";
                ctlDataValue.Text = "";
            }
        }

        protected void ctlGet_Click(object sender, EventArgs e)
        {
            objSnmpManager.Clear();

            // Any selection other than the exact text SNMP v1 maps to v2c.
            objSnmpManager.ProtocolVersion = (ctlProtocol.SelectedItem.Text == "SNMP v1"? objConstants.asSNMP_VERSION_V1 : objConstants.asSNMP_VERSION_V2C);
            objSnmpManager.Initialize();
            int rc = objSnmpManager.LastError;

            if (rc == 0)
            {
                objSnmpManager.Open(ctlAgent.Text, ctlCommunity.Text, Int32.Parse(ctlPort.Text));
                rc = objSnmpManager.LastError;
            }

            // Starts as null because it is assigned only inside a conditional block. It is read
            // only when rc is zero, which means Get succeeded.
            SnmpObject objSnmpObject = null;
            if (rc == 0)
            {
                objSnmpObject = (SnmpObject)objSnmpManager.Get(ctlOID.Text);
                rc = objSnmpManager.LastError;
            }
            
            if (rc == 0)
            {
                ctlDataType.Text = GetTypeString(objSnmpObject.Type);
                ctlDataValue.Text = objSnmpObject.Value;
            }

            ctlResult.Text = rc + ": " + objSnmpManager.GetErrorDescription(rc);
            // Runs even when Initialize or Open failed.
            objSnmpManager.Close();
        }

        protected void ctlGetNext_Click(object sender, EventArgs e)
        {
            // Starts as the typed value, so the box stays unchanged when any step fails.
            String OID = ctlOID.Text;

            objSnmpManager.ProtocolVersion = (ctlProtocol.SelectedItem.Text == "SNMP v1" ? objConstants.asSNMP_VERSION_V1 : objConstants.asSNMP_VERSION_V2C);
            objSnmpManager.Initialize();
            int rc = objSnmpManager.LastError;

            if (rc == 0)
            {
                objSnmpManager.Open(ctlAgent.Text, ctlCommunity.Text, Int32.Parse(ctlPort.Text));
                rc = objSnmpManager.LastError;
            }

            SnmpObject objSnmpObject = null;
            if (rc == 0)
            {
                objSnmpObject = (SnmpObject)objSnmpManager.Get(ctlOID.Text);
                rc = objSnmpManager.LastError;
            }

            // The agent is first asked for the typed OID itself. GetNext then moves one step past
            // it, and only that second object is displayed.
            if (rc == 0)
            {
                objSnmpObject = (SnmpObject)objSnmpManager.GetNext();
                rc = objSnmpManager.LastError;
            }

            if (rc == 0)
            {
                ctlDataType.Text = GetTypeString(objSnmpObject.Type);
                ctlDataValue.Text = objSnmpObject.Value;
                OID = objSnmpObject.OID;
            }

            ctlOID.Text = OID;
            ctlResult.Text = rc + ": " + objSnmpManager.GetErrorDescription(rc);
            objSnmpManager.Close();
        }

        /// <summary>
        /// Maps a numeric type to its constant's name by comparing in order. The first matching
        /// constant wins, and a value that matches none yields UNKNOWN.
        /// </summary>
        private String GetTypeString(int numType)
        {
            if (numType == objConstants.asSNMP_TYPE_INTEGER32) return "asSNMP_TYPE_INTEGER32";
            if (numType == objConstants.asSNMP_TYPE_BITS) return "asSNMP_TYPE_BITS";
            if (numType == objConstants.asSNMP_TYPE_OCTETSTRING) return "asSNMP_TYPE_OCTETSTRING";
            if (numType == objConstants.asSNMP_TYPE_NULL) return "asSNMP_TYPE_NULL";
            if (numType == objConstants.asSNMP_TYPE_OBJECTIDENTIFIER) return "asSNMP_TYPE_OBJECTIDENTIFIER";
            if (numType == objConstants.asSNMP_TYPE_SEQUENCE) return "asSNMP_TYPE_SEQUENCE";
            if (numType == objConstants.asSNMP_TYPE_IPADDRESS) return "asSNMP_TYPE_IPADDRESS";
            if (numType == objConstants.asSNMP_TYPE_COUNTER32) return "asSNMP_TYPE_COUNTER32";
            if (numType == objConstants.asSNMP_TYPE_GAUGE32) return "asSNMP_TYPE_GAUGE32";
            if (numType == objConstants.asSNMP_TYPE_TIMETICKS) return "asSNMP_TYPE_TIMETICKS";
            if (numType == objConstants.asSNMP_TYPE_OPAQUE) return "asSNMP_TYPE_OPAQUE";
            if (numType == objConstants.asSNMP_TYPE_COUNTER64) return "asSNMP_TYPE_COUNTER64";
            if (numType == objConstants.asSNMP_TYPE_UNSIGNED32) return "asSNMP_TYPE_UNSIGNED32";
            return "UNKNOWN";
        }
    }
}
