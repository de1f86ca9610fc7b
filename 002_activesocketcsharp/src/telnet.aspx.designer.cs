namespace activesocketcsharp
{
    public partial class telnet
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm Form1;
        protected global::System.Web.UI.WebControls.Label ctlInfo;
        protected global::System.Web.UI.WebControls.Label Host;
        protected global::System.Web.UI.WebControls.TextBox ctlHost;
        protected global::System.Web.UI.WebControls.TextBox ctlPort;
        protected global::System.Web.UI.WebControls.Label Command;
        protected global::System.Web.UI.WebControls.TextBox ctlCommand;
        protected global::System.Web.UI.WebControls.Button ctlConnect;
        protected global::System.Web.UI.WebControls.Label Resultcode;
        protected global::System.Web.UI.WebControls.TextBox ctlResult;
        protected global::System.Web.UI.WebControls.Label Received;
        protected global::System.Web.UI.WebControls.TextBox ctlReceived;
    }
}
