/*
 * Runs one command on a remote host through the library's RSh object and shows the outcome on a
 * web form. On the first request the page shows the object's build and module and fills the inputs
 * with defaults. The button handler copies the inputs into the object, calls Run, then copies
 * standard output, standard error and the last error code with its description into the result
 * boxes. ASP.NET creates a page per request, so each request works on its own RSh instance.
 */
using System;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Data.SqlClient;
using System.Xml.Serialization;

using System.Net.Mail;
using System.Runtime.Serialization.Formatters.Binary;

using System.Resources;
using System.Reflection;

// add common controls

using System.Web.UI.WebControls.WebParts;

using ASOCKETLib;

namespace activesocketcsharp
{
	/// <summary>
	/// Page Stub.
	/// </summary>
	public class RemoteShellPage : System.Web.UI.Page
	{
		// Web form wired controls
		protected System.Web.UI.HtmlControls.HtmlForm Form1;
		
		protected System.Web.UI.WebControls.Label ctlInfo;

		protected System.Web.UI.WebControls.Label RemoteHost;
		
		protected System.Web.UI.WebControls.TextBox ctlHost;
		
		protected System.Web.UI.WebControls.Label Runthiscommand;
		
		protected System.Web.UI.WebControls.TextBox ctlCommand;
		
		protected System.Web.UI.WebControls.Label Commandtimeout;
		
		protected System.Web.UI.WebControls.TextBox ctlTimeout;
		
		protected System.Web.UI.WebControls.Label Userlbl;
		
		protected System.Web.UI.WebControls.TextBox ctlUser;
		
		protected System.Web.UI.WebControls.Button ctlLookup;
		
		protected System.Web.UI.WebControls.Label Resultcode;
		
		protected System.Web.UI.WebControls.TextBox ctlResult;
		
		protected System.Web.UI.WebControls.Label StdOut;
		
		protected System.Web.UI.WebControls.TextBox ctlStdOut;
		
		protected System.Web.UI.WebControls.Label StdErr;
		
		protected System.Web.UI.WebControls.TextBox ctlStdErr;
	
		public ASOCKETLib.RSh objRSh = new ASOCKETLib.RShClass();

		protected void Page_Load(object sender, System.EventArgs e)
		{
			// Defaults are set only on the first request, because on postbacks view state carries
			// what the user typed and resetting here would overwrite it before the click handler
			// reads it.
			if (!IsPostBack)
			{ 
				// *** Let's check that sock.dll is registered
				ctlInfo.Text = "Build: " + objRSh.Build + "; Module: " + objRSh.Module;

				ctlHost.Text = "192.168.31.98";	/// REPLACE : Script host to respond to request
				ctlCommand.Text = "/bin/ls -als $HOME";
				ctlTimeout.Text = "5000";
				ctlUser.Text = "root";	/// REPLACE : User name credentials to be executed with

				ctlResult.Text = "";
				ctlStdOut.Text = "";
				ctlStdErr.Text = "";
			}
	
		}

		protected void ctlLookup_Click(object sender, System.EventArgs e)
		{
			// Outputs are blanked first so an exception later in the handler leaves no text from
			// an earlier run on the page.
			ctlResult.Text = "";
			ctlStdOut.Text = "";
			ctlStdErr.Text = "";

			objRSh.Clear();
			
			objRSh.Host = ctlHost.Text;
			objRSh.UserName = ctlUser.Text;
			objRSh.Command = ctlCommand.Text;
			// Int32.Parse throws for empty or non-numeric text and for values outside the Int32
			// range, so a bad timeout ends the request before Run is reached.
			objRSh.ScriptTimeOut = Int32.Parse(ctlTimeout.Text);
			
			objRSh.Run();
			
			ctlStdOut.Text = objRSh.StdOut;
			ctlStdErr.Text = objRSh.StdErr;
			
			// LastError is read twice, once for the number and once for GetErrorDescription, so
			// the box shows the code followed by its text.
			ctlResult.Text = objRSh.LastError + ": " + objRSh.GetErrorDescription(objRSh.LastError); 	
		}
	}
}
