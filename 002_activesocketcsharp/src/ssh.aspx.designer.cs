namespace activesocketcsharp
{
    public partial class ssh
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        protected global::System.Web.UI.WebControls.Label ctlInfo;
        protected global::System.Web.UI.WebControls.Label RemoteHost;
        protected global::System.Web.UI.WebControls.TextBox ctlHost;
        protected global::System.Web.UI.WebControls.TextBox ctlPort;
        protected global::System.Web.UI.WebControls.Label Userlbl;
        protected global::System.Web.UI.WebControls.TextBox ctlUser;
        protected global::System.Web.UI.WebControls.Label Password;
        protected global::System.Web.UI.WebControls.TextBox ctlPassword;
        protected global::System.Web.UI.WebControls.Label PrivateKeyFile;
        protected global::System.Web.UI.WebControls.TextBox ctlPrivateKeyFile;
        protected global::System.Web.UI.WebControls.Label Runthiscommand;
        protected global::System.Web.UI.WebControls.TextBox ctlCommand;
        protected global::System.Web.UI.WebControls.Label CommandTimeout;
        protected global::System.Web.UI.WebControls.TextBox ctlTimeout;
        protected global::System.Web.UI.WebControls.Button ctlRun;
        protected global::System.Web.UI.WebControls.Label Resultcode;
        protected global::System.Web.UI.WebControls.TextBox ctlResult;
        protected global::System.Web.UI.WebControls.Label StdOut;
        protected global::System.Web.UI.WebControls.TextBox ctlStdOut;
        protected global::System.Web.UI.WebControls.Label StdErr;
        protected global::System.Web.UI.WebControls.TextBox ctlStdErr;
    }
}
