/*
 * Fetches a web address through the ASOCKETLib XHttp object and shows the returned data along with
 * a status line. The first load fills in sample inputs. The Submit click resets the component,
 * applies the SSL flag and credentials, and connects; only when that gives a zero error does it
 * read the data and disconnect. The reported code is the read's if the read ran, otherwise the
 * connect's.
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
    public partial class http : System.Web.UI.Page
    {
        public XHttp objHttp = new XHttp();

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                ctlInfo.Text = "Build: " + objHttp.Build + "; Module: " + objHttp.Module;
                ctlWebSite.Text = "www.demo-site.example/products";
                ctlWebAccount.Text = "";
                ctlWebPassword.Text = "";
                ctlUseSSL.Checked = false;
                ctlResult.Text = "";
                ctlResponse.Text = "";
            }
        }

        protected void ctlSubmit_Click(object sender, EventArgs e)
        {
            ctlResult.Text = "";
            ctlResponse.Text = "";

            objHttp.Clear();

            // The component takes a numeric flag here: -1 when the box is checked and 0 when it is
            // not.
            objHttp.UseSSL = ctlUseSSL.Checked ? -1 : 0;
            objHttp.WebAccount = ctlWebAccount.Text;
            objHttp.WebPassword = ctlWebPassword.Text;


            objHttp.Connect(ctlWebSite.Text);
            int rc = objHttp.LastError;

            if (rc == 0)
            {
                ctlResponse.Text = objHttp.ReadData();
                rc = objHttp.LastError;
                objHttp.Disconnect();
            }

            ctlResult.Text = rc + ": " + objHttp.GetErrorDescription(rc);
        }
    }
}
