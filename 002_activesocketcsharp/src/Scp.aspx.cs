/*
 * Copies one remote file to a local path over SCP. Unlike the SFTP page, there is no separate
 * connect or disconnect step. After host, port, user name, password and host-key acceptance are
 * set, a single CopyToLocal call does the transfer, and its LastError is shown with a description.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class scp : System.Web.UI.Page
	{
            protected System.Web.UI.HtmlControls.HtmlForm form1;
		    protected System.Web.UI.WebControls.Label ctlInfo;
		    protected System.Web.UI.WebControls.Label RemoteHost;
		    protected System.Web.UI.WebControls.TextBox ctlHost;
		    protected System.Web.UI.WebControls.TextBox ctlPort;
		    protected System.Web.UI.WebControls.Label Userlbl;
		    protected System.Web.UI.WebControls.TextBox ctlUser;
		    protected System.Web.UI.WebControls.Label Password;
		    protected System.Web.UI.WebControls.TextBox ctlPassword;
		    protected System.Web.UI.WebControls.Label RemoteFileLinux;
		    protected System.Web.UI.WebControls.TextBox ctlRemoteFile;
		    protected System.Web.UI.WebControls.Label LocalFileWindows;
		    protected System.Web.UI.WebControls.TextBox ctlLocalFile;
		    protected System.Web.UI.WebControls.Button ctlCopy;
		    protected System.Web.UI.WebControls.Label Result;
		    protected System.Web.UI.WebControls.TextBox ctlResult;
	
		  public Scp objScp = new ScpClass();
		  protected void Page_Load(object sender, System.EventArgs e)
		  {
			  // Port 22 and user root are only first-request defaults; postbacks keep the user's
			  // values.
			  if (!IsPostBack)
			  {
				  ctlInfo.Text = "Build: " + objScp.Build + "; Module: " + objScp.Module;
				  ctlHost.Text = "";
				  ctlPort.Text = "22";
				  ctlUser.Text = "root";
				  ctlPassword.Text = "";
				  ctlRemoteFile.Text = "";
				  ctlLocalFile.Text = "";
				  ctlResult.Text = "";
			  }
		  }

		  protected void ctlCopy_Click(object sender, System.EventArgs e)
		  {
			  objScp.Clear();
			  objScp.Host = ctlHost.Text;
			  // int.Parse throws on a non-numeric port, so nothing is copied.
			  objScp.Port = int.Parse(ctlPort.Text);
			  objScp.UserName = ctlUser.Text;
			  objScp.Password = ctlPassword.Text;
			  // -1 is the on value these pages use for component flags.
			  objScp.AcceptHostKey = -1;
			  objScp.CopyToLocal(ctlRemoteFile.Text, ctlLocalFile.Text);
			  // The code is shown even on failure, for example 0 and its description after a
			  // successful copy.
			  ctlResult.Text = objScp.LastError + ": " + objScp.GetErrorDescription(objScp.LastError);
		  }
	}
}
