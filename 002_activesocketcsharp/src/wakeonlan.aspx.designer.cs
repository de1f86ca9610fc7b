namespace activesocketcsharp
{
    public partial class wakeonlan
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm Form1;
        protected global::System.Web.UI.WebControls.Label ctlInfo;
        protected global::System.Web.UI.WebControls.Label MACAddress;
        protected global::System.Web.UI.WebControls.TextBox ctlMacAddress;
        protected global::System.Web.UI.WebControls.Button ctlWakeup;
        protected global::System.Web.UI.WebControls.Label Result;
        protected global::System.Web.UI.WebControls.TextBox ctlResult;
    }
}
