namespace activesocketcsharp
{
    public partial class http
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        protected global::System.Web.UI.WebControls.Label ctlInfo;
        protected global::System.Web.UI.WebControls.Label WebSite;
        protected global::System.Web.UI.WebControls.TextBox ctlWebSite;
        protected global::System.Web.UI.WebControls.CheckBox ctlUseSSL;
        protected global::System.Web.UI.WebControls.Label FTPServer;
        protected global::System.Web.UI.WebControls.TextBox ctlWebAccount;
        protected global::System.Web.UI.WebControls.Label Label8;
        protected global::System.Web.UI.WebControls.TextBox ctlWebPassword;
        protected global::System.Web.UI.WebControls.Button ctlSubmit;
        protected global::System.Web.UI.WebControls.Label Result;
        protected global::System.Web.UI.WebControls.TextBox ctlResult;
        protected global::System.Web.UI.WebControls.Label Responselbl;
        protected global::System.Web.UI.WebControls.TextBox ctlResponse;
    }
}
