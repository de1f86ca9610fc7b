/*
 * Tests an FTP login from a web form and shows the server's replies and a result code. The first
 * request fills the form with defaults. The button handler logs in with the entered host, port,
 * account and password, optionally changes directory, and then disconnects. One component holds
 * the settings, and its LastError and LastResponse are read right after each call, so each read
 * must follow the call it reports on.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class ftp : System.Web.UI.Page
	{
		  protected System.Web.UI.HtmlControls.HtmlForm Form1;
		  protected System.Web.UI.WebControls.Label ctlInfo;
		  protected System.Web.UI.WebControls.Label FTPServer;
		  protected System.Web.UI.WebControls.TextBox ctlFtpServer;
		  protected System.Web.UI.WebControls.TextBox ctlPort;
		  protected System.Web.UI.WebControls.CheckBox ctlPASV;
		  protected System.Web.UI.WebControls.Label FTPAccount;
		  protected System.Web.UI.WebControls.TextBox ctlFtpAccount;
		  protected System.Web.UI.WebControls.Label FTPPassword;
		  protected System.Web.UI.WebControls.TextBox ctlFtpPassword;
		  protected System.Web.UI.WebControls.Label ChangeDirectory;
		  protected System.Web.UI.WebControls.TextBox ctlDirectory;
		  protected System.Web.UI.WebControls.Button ctlSubmit;
		  protected System.Web.UI.WebControls.Label Result;
		  protected System.Web.UI.WebControls.TextBox ctlResult;
		  protected System.Web.UI.WebControls.Label Responselbl;
		  protected System.Web.UI.WebControls.TextBox ctlResponse;
	
  
		  /// <summary>
		  /// Each request makes a new page object and so a new component, which means no connection
		  /// lasts from one click to the next.
		  /// </summary>
		  public FtpServer objFtpServer = new FtpServerClass();

		  protected void Page_Load(object sender, System.EventArgs e)
		  {
			  // Defaults are written only on the first request, so values a user edited are kept
			  // on postback.
			  if (!IsPostBack)
			  {
				  ctlInfo.Text = "Build: " + objFtpServer.Build + "; Module: " + objFtpServer.Module;
				  ctlFtpServer.Text = "ftp.sample-vendor-labs.example";
				  ctlPort.Text = "21";
				  ctlFtpAccount.Text = "anonymous";
				  ctlFtpPassword.Text = "me@mydomain.dom";
				  ctlPASV.Checked = true;
				  ctlDirectory.Text = "/Samples/ASocket/Visual Basic/Windows Applications/Demo";
				  ctlResult.Text = "";
				  ctlResponse.Text = "";
			  }
		  }

		  protected void ctlSubmit_Click(object sender, System.EventArgs e)
		  {
			  ctlResult.Text = "";
			  ctlResponse.Text = "";
			  objFtpServer.Clear();
			  // The checkbox becomes -1 when checked and 0 when not. int.Parse throws on
			  // non-numeric port text before any connection is tried.
			  objFtpServer.PassiveMode = ctlPASV.Checked ? -1 : 0;
			  objFtpServer.HostPort = int.Parse(ctlPort.Text);
			  objFtpServer.Connect(ctlFtpServer.Text, ctlFtpAccount.Text, ctlFtpPassword.Text);

			  int intResult = objFtpServer.LastError;
		      if (intResult == 0) 
		      {
			      ctlResponse.Text = objFtpServer.LastResponse;

			      // An empty directory skips the change. A failed change leaves intResult holding
			      // its error and adds no reply line.
			      if (ctlDirectory.Text != "") 
			      {
				      objFtpServer.ChangeDir(ctlDirectory.Text);
				      intResult = objFtpServer.LastError;
				      if (intResult == 0) 
				      {
                          ctlResponse.Text =  ctlResponse.Text + "\r\n" + objFtpServer.LastResponse;
				      }
			      }
			      // Disconnect runs only after Connect reported no error.
			      objFtpServer.Disconnect();
		      }
		      // Shows 0 and its description when every step succeeds. Otherwise it shows the code
		      // of the step that failed, either Connect or ChangeDir.
		      ctlResult.Text = intResult + ": " + objFtpServer.GetErrorDescription(intResult);
		  }
	
	}
}
