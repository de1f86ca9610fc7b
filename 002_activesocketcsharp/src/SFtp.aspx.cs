/*
 * Downloads one file over SFTP. The click handler sets host, port, user name and password, then
 * connects. It copies the remote file to a local path only when the connection reports no error.
 * The result box shows the last error after these steps, and Disconnect is called afterwards in
 * every case.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class sftp : System.Web.UI.Page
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

		  public SFtp objSftp = new SFtpClass();

		  protected void Page_Load(object sender, System.EventArgs e)
		  {
			  if (!IsPostBack)
			  {
				  ctlInfo.Text = "Build: " + objSftp.Build + "; Module: " + objSftp.Module;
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
			  objSftp.Clear();
			  objSftp.Host = ctlHost.Text;
			  // int.Parse throws on non-numeric port text before any connection is tried.
			  objSftp.Port = int.Parse(ctlPort.Text);
			  objSftp.UserName = ctlUser.Text;
			  objSftp.Password = ctlPassword.Text;
			  // Set to -1, the same on value these pages pass for the component's flags.
			  objSftp.AcceptHostKey = -1;
			  objSftp.Connect();
			  if (objSftp.LastError == 0) 
			  {
				  objSftp.GetFile(ctlRemoteFile.Text, ctlLocalFile.Text);
			  }
			  // This is read before Disconnect, so it reflects Connect or GetFile and not the
			  // close.
			  ctlResult.Text = objSftp.LastError + ": " + objSftp.GetErrorDescription(objSftp.LastError);
			  objSftp.Disconnect();
		  }
	}
}
