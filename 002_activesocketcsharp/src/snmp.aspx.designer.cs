namespace activesocketcsharp
{
    public partial class snmp
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm Form1;
        protected global::System.Web.UI.WebControls.Label ctlInfo;
        protected global::System.Web.UI.WebControls.Label RemoteAgent;
        protected global::System.Web.UI.WebControls.TextBox ctlAgent;
        protected global::System.Web.UI.WebControls.TextBox ctlPort;
        protected global::System.Web.UI.WebControls.Label Community;
        protected global::System.Web.UI.WebControls.TextBox ctlCommunity;
        protected global::System.Web.UI.WebControls.Label Protocol;
        protected global::System.Web.UI.WebControls.DropDownList ctlProtocol;
        protected global::System.Web.UI.WebControls.Label OIDObjectID;
        protected global::System.Web.UI.WebControls.TextBox ctlOID;
        protected global::System.Web.UI.WebControls.Button ctlGet;
        protected global::System.Web.UI.WebControls.Button ctlGetNext;
        protected global::System.Web.UI.WebControls.Label Result;
        protected global::System.Web.UI.WebControls.TextBox ctlResult;
        protected global::System.Web.UI.WebControls.Label DataType;
        protected global::System.Web.UI.WebControls.TextBox ctlDataType;
        protected global::System.Web.UI.WebControls.Label DataValue;
        protected global::System.Web.UI.WebControls.TextBox ctlDataValue;
    }
}
