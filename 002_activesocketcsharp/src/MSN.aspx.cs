/*
 * Sends one instant message from a web form. The account, password, message text and a single
 * recipient are copied onto the component, Send is called, and the error code and its description
 * are shown.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class msn : System.Web.UI.Page
	{
            protected System.Web.UI.HtmlControls.HtmlForm form1;
		    protected System.Web.UI.WebControls.Label ctlInfo;
		    protected System.Web.UI.WebControls.Label MSNAccount;
		    protected System.Web.UI.WebControls.TextBox ctlAccount;
		    protected System.Web.UI.WebControls.Label MSNpassword;
		    protected System.Web.UI.WebControls.TextBox ctlPassword;
		    protected System.Web.UI.WebControls.Label Recipient;
		    protected System.Web.UI.WebControls.TextBox ctlRecipient;
		    protected System.Web.UI.WebControls.Label Message;
		    protected System.Web.UI.WebControls.TextBox ctlMessage;
		    protected System.Web.UI.WebControls.Button ctlSend;
		    protected System.Web.UI.WebControls.Label ResultCode;
		    protected System.Web.UI.WebControls.TextBox ctlResult;

		  public Msn objMsn = new MsnClass();

		  protected void Page_Load(object sender, System.EventArgs e)
		  {
			  if (!IsPostBack)
			  {
				  ctlInfo.Text = "Build: " + objMsn.Build + "; Module: " + objMsn.Module;
				  // All inputs start empty on the first request and keep their values on later
				  // postbacks.
				  ctlAccount.Text = "";
				  ctlPassword.Text = "";
				  ctlRecipient.Text = "";
				  ctlMessage.Text = "";
				  ctlResult.Text = "";
			  }
		  }

		  protected void ctlSend_Click(object sender, System.EventArgs e)
		  {
			  objMsn.Clear();
			  objMsn.MsnAccount = ctlAccount.Text;
			  objMsn.MsnPassword = ctlPassword.Text;
			  objMsn.Message = ctlMessage.Text;
			  // Only the one recipient from the text box is added on each click.
			  objMsn.AddRecipient(ctlRecipient.Text);
			  objMsn.Send();
			  // The code is shown whether or not the send succeeded.
			  ctlResult.Text = objMsn.LastError + ": " + objMsn.GetErrorDescription(objMsn.LastError);
		  }
	}
}
