/*
 * Web page that lists the messages in a POP3 mailbox. Page_Load creates fresh mail-library objects
 * on every request. On the first visit only, it also shows the library's build and module. When
 * the list button is clicked, the handler connects with the entered host and credentials, counts
 * the messages and fetches each header. It adds a date, sender and subject line for each one to
 * the list box. After each library call it writes the last error code and its text to the result
 * box.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;

namespace activeemailcsharp
{
    public class Pop3Form : System.Web.UI.Page
    {
        private AEMAILLib.Pop3Server objPop3Server;
        private AEMAILLib.EmailConstants objConstants;

        protected HtmlForm Form1;
        protected TextBox ctlHost;
        protected Label Label1;
        protected Button ctlListMessages;
        protected Label Label2;
        protected TextBox ctlResult;
        protected Label Label4;
        protected TextBox ctlPassword;
        protected TextBox ctlAccount;
        protected Label Label3;
        protected ListBox ctlMessages;
        protected Label Label5;
        protected CheckBox ctlSecure;
        protected Label Label13;
        protected Label ctlInfo;

        protected void Page_Load(object sender, EventArgs e)
        {
            // Created on every request, postbacks included, because ASP.NET builds a new page
            // object each time; the click handler runs after Page_Load and relies on these
            // objects.
            objPop3Server = new AEMAILLib.Pop3ServerClass();
            objConstants = new AEMAILLib.EmailConstantsClass();

            if (!Page.IsPostBack)
            {
                ctlInfo.Text = "Build: " + objPop3Server.Build + "; Module: " + objPop3Server.Module;
            }
        }

        protected void ctlListMessages_Click(object sender, EventArgs e)
        {
            AEMAILLib.Pop3Mail objEmail;
            int i;
            int lCount;

            ctlMessages.Items.Clear();

            objPop3Server.Authentication = objConstants.asAUTH_POP3_AUTO;
            if (ctlSecure.Checked)
            {
                // 995 is the conventional port for POP3 over implicit TLS.
                objPop3Server.SetSecure(995);
            }
            objPop3Server.Connect(ctlHost.Text, ctlAccount.Text, ctlPassword.Text);
            ctlResult.Text = objPop3Server.LastError + ": " + objPop3Server.GetErrorDescription(objPop3Server.LastError);
            // A nonzero LastError means the connection failed; returning here also skips
            // Disconnect.
            if (objPop3Server.LastError != 0)
            {
                return;
            }

            lCount = objPop3Server.CountMessages();
            ctlResult.Text = objPop3Server.LastError + ": " + objPop3Server.GetErrorDescription(objPop3Server.LastError);
            if (objPop3Server.LastError == 0)
            {
                // Messages are numbered from 1 up to the count, so with zero messages the loop
                // never runs. The result box ends up showing the status of the last header
                // fetched. Headers whose fetch fails are left out of the list.
                for (i = 1; i <= lCount; i++)
                {
                    objEmail = (AEMAILLib.Pop3Mail)objPop3Server.GetEmailHeader(i);
                    ctlResult.Text = objPop3Server.LastError + ": " + objPop3Server.GetErrorDescription(objPop3Server.LastError);
                    if (objPop3Server.LastError == 0)
                    {
                        ctlMessages.Items.Add(objEmail.Date + "; " + objEmail.FromAddress + "; Subject: " + objEmail.Subject);
                    }
                }
            }

            objPop3Server.Disconnect();
        }
    }
}
