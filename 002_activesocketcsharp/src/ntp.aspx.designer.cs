namespace activesocketcsharp
{
    public partial class ntp
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm Form1;
        protected global::System.Web.UI.WebControls.Label ctlInfo;
        protected global::System.Web.UI.WebControls.Label TimeServer;
        protected global::System.Web.UI.WebControls.TextBox ctlTimeServer;
        protected global::System.Web.UI.WebControls.Button ctlQuery;
        protected global::System.Web.UI.WebControls.Label ResultCode;
        protected global::System.Web.UI.WebControls.TextBox ctlResult;
        protected global::System.Web.UI.WebControls.Label TimeInfo;
        protected global::System.Web.UI.WebControls.TextBox ctlTimeInfo;
    }
}
