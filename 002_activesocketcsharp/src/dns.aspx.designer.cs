namespace activesocketcsharp
{
    public partial class dns
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm Form1;
        protected global::System.Web.UI.WebControls.Label ctlInfo;
        protected global::System.Web.UI.WebControls.Label DNSServer;
        protected global::System.Web.UI.WebControls.TextBox ctlDnsServer;
        protected global::System.Web.UI.WebControls.Label Label6;
        protected global::System.Web.UI.WebControls.TextBox ctlHost;
        protected global::System.Web.UI.WebControls.Button ctlLookup;
        protected global::System.Web.UI.WebControls.Label Resultlbl;
        protected global::System.Web.UI.WebControls.TextBox ctlResult;
        protected global::System.Web.UI.WebControls.Label Results;
        protected global::System.Web.UI.WebControls.TextBox ctlQueryResults;
    }
}
