/*
 * Queries a time server through the ASOCKETLib Ntp object and displays the returned UTC date and
 * time together with the offset from the local clock. The Query click resets the component and
 * calls GetTime. It reads the date fields only when LastError is zero and writes the status line
 * either way.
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
    public partial class ntp : System.Web.UI.Page
    {
        public Ntp objNtp = new Ntp();

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                ctlInfo.Text = "Build: " + objNtp.Build + "; Module: " + objNtp.Module;
                ctlTimeServer.Text = "ntp.demo-server.example";
                ctlResult.Text = "";
                ctlTimeInfo.Text = "";
            }
        }

        protected void ctlQuery_Click(object sender, EventArgs e)
        {
            objNtp.Clear();

            objNtp.GetTime(ctlTimeServer.Text);
            int rc = objNtp.LastError;

            if (rc == 0)
            {
                // Each format string carries its own separator, so a Month of 3 prints as 03/ and
                // a Second of 7 as 07, which keeps every field a fixed width.
                ctlTimeInfo.Text = objNtp.Year.ToString("0000/") + objNtp.Month.ToString("00/") + objNtp.Day.ToString("00") + " " + objNtp.Hour.ToString("00:") + objNtp.Minute.ToString("00:") + objNtp.Second.ToString("00") + " UTC\r\nDifference between Time Server and Local Computer: " + objNtp.LocalOffsetSeconds + " seconds";
            }
            
            ctlResult.Text = rc + ": " + objNtp.GetErrorDescription(rc);
        }
    }
}
