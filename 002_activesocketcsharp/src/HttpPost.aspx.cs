/*
 * Sends a form-style POST to a web address typed on the page and shows the returned body and a
 * result code. The click handler switches the component to POST, takes SSL on or off from a
 * checkbox, and builds the body from three text boxes. It then connects, reads the reply and
 * disconnects. LastError is read after Connect and again after ReadData.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class httppost : System.Web.UI.Page
	{
            protected System.Web.UI.HtmlControls.HtmlForm form1;
		    protected System.Web.UI.WebControls.Label ctlInfo;
		    protected System.Web.UI.WebControls.Label WebSite;
		    protected System.Web.UI.WebControls.TextBox ctlWebSite;
		    protected System.Web.UI.WebControls.CheckBox ctlUseSSL;
		    protected System.Web.UI.WebControls.Label PostVariable1;
		    protected System.Web.UI.WebControls.TextBox ctlVar1;
		    protected System.Web.UI.WebControls.Label PostVariable2;
		    protected System.Web.UI.WebControls.TextBox ctlVar2;
		    protected System.Web.UI.WebControls.Label PostVariable3;
		    protected System.Web.UI.WebControls.TextBox ctlVar3;
		    protected System.Web.UI.WebControls.Button ctlSubmit;
		    protected System.Web.UI.WebControls.Label Result;
		    protected System.Web.UI.WebControls.TextBox ctlResult;
		    protected System.Web.UI.WebControls.Label Responselbl;
		    protected System.Web.UI.WebControls.TextBox ctlResponse;

		  public XHttp objHttp = new XHttpClass();

		  protected void Page_Load(object sender, System.EventArgs e)
		  {
			  if (!IsPostBack)
			  {
				  ctlInfo.Text = "Build: " + objHttp.Build + "; Module: " + objHttp.Module;
				  ctlWebSite.Text = "www.sample-vendor.example/activsocket/demopost/index.asp";
				  ctlVar1.Text = "ActiveSocket";
				  ctlVar2.Text = "HTTP Post";
				  ctlVar3.Text = "Sample";
				  ctlResult.Text = "";
				  ctlResponse.Text = "";
			  }
		  }

		  protected void ctlSubmit_Click(object sender, System.EventArgs e)
		  {
			  int intResult;
			  ctlResult.Text = "";
			  ctlResponse.Text = "";
			  objHttp.Clear();
			  // UsePost and UseSSL take -1 for on and 0 for off.
			  objHttp.UsePost = -1;
			  objHttp.UseSSL = ctlUseSSL.Checked ? -1 : 0;
			  // Values are joined exactly as typed; the defaults give var1=ActiveSocket&var2=HTTP
			  // Post&var3=Sample.
			  objHttp.PostData = "var1=" + ctlVar1.Text + "&var2=" + ctlVar2.Text + "&var3=" + ctlVar3.Text;
			  objHttp.Connect(ctlWebSite.Text);
			  intResult = objHttp.LastError;
			  if (intResult == 0) 
			  {
				  ctlResponse.Text = objHttp.ReadData();
				  // This replaces the Connect code, so the result shows the outcome of the read.
				  // Disconnect runs only when Connect succeeded.
				  intResult = objHttp.LastError;
				  objHttp.Disconnect();
			  }
			  ctlResult.Text = intResult + ": " + objHttp.GetErrorDescription(intResult);
		  }
	}
}
