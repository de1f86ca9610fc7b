/*
 * Pings a host once from a web form. It reports the result code and, on success, the round-trip
 * time and the reply's TTL. The TTL is set on the component before Ping, which takes the host and
 * the timeout parsed from the text boxes.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class icmp : System.Web.UI.Page
	{
            protected System.Web.UI.HtmlControls.HtmlForm Form1;
		    protected System.Web.UI.WebControls.Label ctlInfo;
		    protected System.Web.UI.WebControls.Label Host;
		    protected System.Web.UI.WebControls.TextBox ctlHost;
		    protected System.Web.UI.WebControls.Label Timeout;
		    protected System.Web.UI.WebControls.TextBox ctlTimeout;
		    protected System.Web.UI.WebControls.Label TTL;
		    protected System.Web.UI.WebControls.TextBox ctlTtl;
		    protected System.Web.UI.WebControls.Button ctlPing;
		    protected System.Web.UI.WebControls.Label Result;
		    protected System.Web.UI.WebControls.TextBox ctlResult;
		    protected System.Web.UI.WebControls.Label Reply;
		    protected System.Web.UI.WebControls.TextBox ctlReply;

		  public Icmp objIcmp = new IcmpClass();

		  protected void Page_Load(object sender, System.EventArgs e)
		  {
			  if (!IsPostBack)
			  {
				  ctlInfo.Text = "Build: " + objIcmp.Build + "; Module: " + objIcmp.Module;
				  ctlHost.Text = "www.sample-vendor.example";
				  ctlTimeout.Text = "5000";
				  ctlTtl.Text = "255";
				  ctlResult.Text = "";
				  ctlReply.Text = "";
			  }
		  }

          protected void ctlPing_Click(object sender, System.EventArgs e)
		  {
			  ctlReply.Text = "";
			  objIcmp.Clear();
			  objIcmp.Ttl = int.Parse(ctlTtl.Text);
			  objIcmp.Ping(ctlHost.Text, int.Parse(ctlTimeout.Text));
			  // The result is shown whatever the outcome. The reply line was cleared first, so a
			  // failed ping leaves it empty.
			  ctlResult.Text = objIcmp.LastError + ": " + objIcmp.GetErrorDescription(objIcmp.LastError);
			  if (objIcmp.LastError == 0) 
			  {
				  // For example, a 12 ms reply with TTL 54 reads "Reply from host: time=12ms
				  // TTL=54", with the host as typed.
				  ctlReply.Text = "Reply from " + ctlHost.Text + ": time=" + objIcmp.LastDuration + "ms TTL=" + objIcmp.LastTtl;
			  }
		  }

	}
}
