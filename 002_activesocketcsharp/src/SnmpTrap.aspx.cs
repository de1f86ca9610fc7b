/*
 * Sends an SNMP trap carrying one variable from a web form. The first request fills a protocol
 * list and a data type list from a fixed set of type names. On click, the trap manager is cleared,
 * given v1 or v2c from the protocol list, and initialized. A trap is then built with host,
 * community and port, plus one object whose OID, type and value come from the form. GetTypeCode
 * turns the chosen type name into the library constant. The trap is sent only when Initialize and
 * AddObject both report no error, and the manager is shut down at the end of every click.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	  public class snmptrap : System.Web.UI.Page
	  {
            protected System.Web.UI.HtmlControls.HtmlForm Form1;
		    protected System.Web.UI.WebControls.Label ctlInfo;
		    protected System.Web.UI.WebControls.Label RemoteAgent;
		    protected System.Web.UI.WebControls.TextBox ctlAgent;
		    protected System.Web.UI.WebControls.TextBox ctlPort;
		    protected System.Web.UI.WebControls.Label Community;
		    protected System.Web.UI.WebControls.TextBox ctlCommunity;
		    protected System.Web.UI.WebControls.Label Protocol;
		    protected System.Web.UI.WebControls.DropDownList ctlProtocol;
		    protected System.Web.UI.WebControls.Label SendOIDObjectID;
		    protected System.Web.UI.WebControls.TextBox ctlOID;
		    protected System.Web.UI.WebControls.Label SendDataType;
		    protected System.Web.UI.WebControls.DropDownList ctlDataType;
		    protected System.Web.UI.WebControls.Label SendDataValue;
		    protected System.Web.UI.WebControls.TextBox ctlDataValue;
		    protected System.Web.UI.WebControls.Button ctlGet;
		    protected System.Web.UI.WebControls.Label Result;
		    protected System.Web.UI.WebControls.TextBox ctlResult;

            public SnmpTrapManager objSnmpTrapManager = new SnmpTrapManagerClass();
            /// <summary>
            /// Supplies the version and type constants used to configure the manager and the
            /// object.
            /// </summary>
            public SocketConstants objConstants = new SocketConstantsClass();

		    protected void Page_Load(object sender, System.EventArgs e)
		    {
			    // These are the names shown in the data type list. Each must match a case in
			    // GetTypeCode, or the undefined type is sent.
			    string[] objSNMPType = new string[15] {
                     "asSNMP_TYPE_UNDEFINED",
                     "asSNMP_TYPE_INTEGER32",
                     "asSNMP_TYPE_BITS",
                     "asSNMP_TYPE_OCTETSTRING",
                     "asSNMP_TYPE_NULL",
                     "asSNMP_TYPE_OBJECTIDENTIFIER",
                     "asSNMP_TYPE_SEQUENCE",
                     "asSNMP_TYPE_IPADDRESS",
                     "asSNMP_TYPE_COUNTER32",
                     "asSNMP_TYPE_GAUGE32",
                     "asSNMP_TYPE_TIMETICKS",
                     "asSNMP_TYPE_OPAQUE",
                     "asSNMP_TYPE_COUNTER64",
                     "asSNMP_TYPE_UNSIGNED32",
                     "asSNMP_TYPE_COUNTER64" };
			    if (!IsPostBack) 
			    {
				    ctlInfo.Text = "Build: " + objSnmpTrapManager.Build + "; Module: " + objSnmpTrapManager.Module;
				    ctlAgent.Text = "localhost";
				    ctlPort.Text = "162";
				    ctlCommunity.Text = "public";
				    ctlProtocol.Items.Clear();
				    ctlProtocol.Items.Add("SNMP v2c");
				    ctlProtocol.Items.Add("SNMP v1");
				    ctlOID.Text = "system.sysDescr.0";
				    ctlDataType.Items.Clear();
                    foreach (string strChoice in objSNMPType)
				    {
                        ctlDataType.Items.Add(strChoice);
				    }
				    // Preselects the string type to match the default description value.
				    ctlDataType.SelectedValue = "asSNMP_TYPE_OCTETSTRING";
				    ctlDataValue.Text = "A system description";
                    ctlResult.Text = "";
			    }
		    }

            protected void ctlGet_Click(object sender, System.EventArgs e)
		    {
			    SnmpTrap objSnmpTrap;
			    SnmpObject objSnmpObject; 
			    object objX;
			    int intResult;

			    objSnmpTrapManager.Clear();
			    // Any choice other than the v1 text, including v2c, selects version 2c.
			    if (ctlProtocol.SelectedItem.Text == "SNMP v1") 
			    {
			    objSnmpTrapManager.ProtocolVersion = objConstants.asSNMP_VERSION_V1;
			    }
			    else
			    {
			    objSnmpTrapManager.ProtocolVersion = objConstants.asSNMP_VERSION_V2C;
			    }
			    objSnmpTrapManager.Initialize();
			    intResult = objSnmpTrapManager.LastError;
			    if (intResult == 0) 
			    {
				    objSnmpTrap = new SnmpTrapClass();
				    objSnmpObject = new SnmpObjectClass();
				    objSnmpTrap.Clear();
				    objSnmpTrap.Host = ctlAgent.Text;
				    objSnmpTrap.Community = ctlCommunity.Text;
				    objSnmpTrap.Port = int.Parse(ctlPort.Text);
				    objSnmpObject.Clear();
				    objSnmpObject.OID = ctlOID.Text;
				    // The selected list value is the type name itself, which GetTypeCode maps to a
				    // constant.
				    objSnmpObject.Type = GetTypeCode(ctlDataType.SelectedItem.Value.ToString());
				    objSnmpObject.Value = ctlDataValue.Text;
				    // AddObject and Send take a ref object, so the typed reference is first stored
				    // in an object variable.
				    objX = objSnmpObject;
				    objSnmpTrap.AddObject(ref objX);
                    intResult = objSnmpTrap.LastError;
			    }
			    else
			    {
				    // A trap object is still created so the variable is assigned on every path. It
				    // is not sent, because intResult is nonzero.
				    objSnmpTrap = new SnmpTrapClass();
			    }
			    // intResult now holds the Initialize error or, when that was zero, the AddObject
			    // error.
			    if (intResult == 0)
			    {
				    objX = objSnmpTrap;
				    objSnmpTrapManager.Send(ref objX);
                    intResult = objSnmpTrapManager.LastError;
			    }
			    // The description comes from the manager even when the code came from the trap's
			    // AddObject.
			    ctlResult.Text = intResult + ": " + objSnmpTrapManager.GetErrorDescription(intResult);
			    // Shutdown follows every Initialize attempt, whether or not the send happened.
			    objSnmpTrapManager.Shutdown();
		    }


		    /// <summary>
		    /// Maps a type name to the matching library constant; for example,
		    /// "asSNMP_TYPE_GAUGE32" returns objConstants.asSNMP_TYPE_GAUGE32. Unknown names and
		    /// "asSNMP_TYPE_UNDEFINED" itself both fall to the default and give the undefined
		    /// constant.
		    /// </summary>
		    private int GetTypeCode(string strType)
		    {
			    switch (strType) 
			    {
				    case "asSNMP_TYPE_INTEGER32":
					    return objConstants.asSNMP_TYPE_INTEGER32;
				    case "asSNMP_TYPE_BITS":
					    return objConstants.asSNMP_TYPE_BITS;
				    case "asSNMP_TYPE_OCTETSTRING":
					    return objConstants.asSNMP_TYPE_OCTETSTRING;
				    case "asSNMP_TYPE_NULL":
					    return objConstants.asSNMP_TYPE_NULL;
				    case "asSNMP_TYPE_OBJECTIDENTIFIER":
					    return objConstants.asSNMP_TYPE_OBJECTIDENTIFIER;
				    case "asSNMP_TYPE_SEQUENCE":
					    return objConstants.asSNMP_TYPE_SEQUENCE;
				    case "asSNMP_TYPE_IPADDRESS":
					    return objConstants.asSNMP_TYPE_IPADDRESS;
				    case "asSNMP_TYPE_COUNTER32":
					    return objConstants.asSNMP_TYPE_COUNTER32;
				    case "asSNMP_TYPE_GAUGE32":
					    return objConstants.asSNMP_TYPE_GAUGE32;
				    case "asSNMP_TYPE_TIMETICKS":
					    return objConstants.asSNMP_TYPE_TIMETICKS;
				    case "asSNMP_TYPE_OPAQUE":
					    return objConstants.asSNMP_TYPE_OPAQUE;
				    case "asSNMP_TYPE_COUNTER64":
					    return objConstants.asSNMP_TYPE_COUNTER64;
				    case "asSNMP_TYPE_UNSIGNED32":
					    return objConstants.asSNMP_TYPE_UNSIGNED32;
				    default:
					    return objConstants.asSNMP_TYPE_UNDEFINED;
			    }
		    }
	  }
}
