/*
 * Sends a wake-up request for the MAC address typed into the form through the ASOCKETLib WOL
 * object and reports the resulting error code and description. The first load fills in a sample
 * address, and each click resets the component before calling WakeUp.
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
    public partial class wakeonlan : System.Web.UI.Page
    {
        public WOL objWOL = new WOL();

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                ctlInfo.Text = "Build: " + objWOL.Build + "; Module: " + objWOL.Module;
                ctlMacAddress.Text = "00-10-4B-BA-7A-51";
                ctlResult.Text = "";
            }
        }

        protected void ctlWakeup_Click(object sender, EventArgs e)
        {
            objWOL.Clear();
            objWOL.WakeUp(ctlMacAddress.Text);
            ctlResult.Text = objWOL.LastError + ": " + objWOL.GetErrorDescription(objWOL.LastError);
        }
    }
}
