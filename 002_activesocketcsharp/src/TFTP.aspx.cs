/*
 * Fetches one file from a TFTP server. The click handler sets the port, turns on binary transfer
 * and calls Get with the host, remote file and local path. It then shows the last error code and
 * its description. No connect or disconnect call is made.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class tftp : System.Web.UI.Page
	{
		  protected System.Web.UI.HtmlControls.HtmlForm form1;
		  protected System.Web.UI.WebControls.Label ctlInfo;
		  protected System.Web.UI.WebControls.Label RemoteHost;
		  protected System.Web.UI.WebControls.TextBox ctlHost;
		  protected System.Web.UI.WebControls.TextBox ctlPort;
		  protected System.Web.UI.WebControls.Label RemoteFileTFTP;
		  protected System.Web.UI.WebControls.TextBox ctlRemoteFile;
		  protected System.Web.UI.WebControls.Label LocalFileWindows;
		  protected System.Web.UI.WebControls.TextBox ctlLocalFile;
		  protected System.Web.UI.WebControls.Button ctlCopy;
		  protected System.Web.UI.WebControls.Label Resultcode;
		  protected System.Web.UI.WebControls.TextBox ctlResult;

		  public TftpServer objTftp = new TftpServerClass();

		  protected void Page_Load(object sender, System.EventArgs e)
		  {
			  // Only port 69 is prefilled, on the first request; the other boxes start empty.
			  if (!IsPostBack)
			  {
				  ctlInfo.Text = "Build: " + objTftp.Build + "; Module: " + objTftp.Module;
				  ctlHost.Text = "";
				  ctlPort.Text = "69";
				  ctlRemoteFile.Text = "";
				  ctlLocalFile.Text = "";
				  ctlResult.Text = "";
			 }
		  }

          protected void ctlCopy_Click(object sender, System.EventArgs e)
		  {
			  objTftp.Clear();
			  objTftp.HostPort = int.Parse(ctlPort.Text);
			  // -1 turns binary mode on, the same on value the other pages use for flags.
			  objTftp.BinaryTransfer = -1;
			  objTftp.Get(ctlHost.Text, ctlRemoteFile.Text, ctlLocalFile.Text);
			  ctlResult.Text = objTftp.LastError + ": " + objTftp.GetErrorDescription(objTftp.LastError);
		  }
	}
}
