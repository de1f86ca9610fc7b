/*
 * Web page that composes and sends one email through an SMTP server. Page_Load builds new
 * mail-library objects on every request. On the first visit it also fills the format, priority and
 * encoding lists and selects their defaults. The send handler can switch to a secure connection,
 * then connects with or without credentials, fills a message from the form fields and list
 * choices, sends it and disconnects. After each library call the result box is overwritten with
 * the last error code and its description, and a nonzero code before sending ends the handler
 * early.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace activeemailcsharp
{
    public class SmtpForm : System.Web.UI.Page
    {
        private AEMAILLib.SmtpMail objSmtpMail;
        private AEMAILLib.SmtpServer objSmtpServer;
        private AEMAILLib.EmailConstants objConstants;

        protected HtmlForm Form1;
        protected Label Label2;
        protected TextBox ctlBccAddress;
        protected TextBox ctlCcAddress;
        protected TextBox ctlToAddress;
        protected TextBox ctlFromAddress;
        protected TextBox ctlPassword;
        protected TextBox ctlAccount;
        protected Label Label5;
        protected Label Label4;
        protected Label Label3;
        protected Label Label1;
        protected Label Label14;
        protected Label Label15;
        protected TextBox ctlHost;
        protected Button ctlSend;
        protected DropDownList ctlFormat;
        protected DropDownList ctlPriority;
        protected Label Label6;
        protected TextBox ctlResult;
        protected Label Label11;
        protected DropDownList ctlEncoding;
        protected Label Label10;
        protected Label Label9;
        protected Label Label8;
        protected TextBox ctlBody;
        protected TextBox ctlSubject;
        protected Label Label7;
        protected Label Label12;
        protected Label Label13;
        protected Label ctlInfo;
        protected CheckBox ctlSecure;
        protected CheckBox ctlAuthentication;

        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Recreated on each request, since ASP.NET builds a new page object per request and
            // runs Page_Load before the Send click handler that uses these objects.
            objSmtpServer = new AEMAILLib.SmtpServerClass();
            objSmtpMail = new AEMAILLib.SmtpMailClass();
            objConstants = new AEMAILLib.EmailConstantsClass();

            if (!Page.IsPostBack)
            {
                ctlInfo.Text = "Build: " + objSmtpServer.Build + "; Module: " + objSmtpServer.Module;

                ctlFormat.Items.Clear();
                ctlFormat.Items.Add("Plain Text");
                ctlFormat.Items.Add("HTML");
                ctlFormat.SelectedIndex = 0;

                ctlPriority.Items.Clear();
                ctlPriority.Items.Add("Highest Priority");
                ctlPriority.Items.Add("High Priority");
                ctlPriority.Items.Add("Normal Priority");
                ctlPriority.Items.Add("Low Priority");
                ctlPriority.Items.Add("Lowest Priority");
                // Index 2 selects Normal Priority; the selected index itself becomes the message
                // priority in the send handler.
                ctlPriority.SelectedIndex = 2;

                ctlEncoding.Items.Clear();
                ctlEncoding.Items.Add("Standard");
                ctlEncoding.Items.Add("UTF8");
                ctlEncoding.SelectedIndex = 0;
            }
        }

        protected void ctlSend_Click(object sender, EventArgs e)
        {
            Object Email;

            // Called at the start of every send, before the secure setting and the connection for
            // this message.
            objSmtpServer.Clear();
            if (ctlSecure.Checked)
            {
                // 465 is the conventional port for SMTP over implicit TLS. A failure here is
                // reported and stops the send before any connection attempt.
                objSmtpServer.SetSecure(465);
                ctlResult.Text = objSmtpServer.LastError + ": " + objSmtpServer.GetErrorDescription(objSmtpServer.LastError);
                if (objSmtpServer.LastError != 0)
                {
                    return;
                }
            }
            // With authentication unchecked, empty strings are passed in place of the account and
            // password.
            objSmtpServer.Connect(ctlHost.Text, ctlAuthentication.Checked ? ctlAccount.Text : "", ctlAuthentication.Checked ? ctlPassword.Text : "");
            ctlResult.Text = objSmtpServer.LastError + ": " + objSmtpServer.GetErrorDescription(objSmtpServer.LastError);
            if (objSmtpServer.LastError != 0)
            {
                return;
            }

            // The message object is cleared first so nothing is left over from earlier use of it.
            objSmtpMail.Clear();
            objSmtpMail.FromAddress = ctlFromAddress.Text;
            // Each box holds a single address, which is passed as both the address and the display
            // name.
            objSmtpMail.AddTo(ctlToAddress.Text, ctlToAddress.Text);
            objSmtpMail.AddCc(ctlCcAddress.Text, ctlCcAddress.Text);
            objSmtpMail.AddBcc(ctlBccAddress.Text, ctlBccAddress.Text);
            objSmtpMail.Subject = ctlSubject.Text;
            // The list order maps straight onto the value: Highest is 0, Normal is 2 and Lowest is
            // 4.
            objSmtpMail.Priority = ctlPriority.SelectedIndex;
            // Index 0 ("Standard") uses the default encoding; any other choice uses UTF-8.
            if (ctlEncoding.SelectedIndex == 0)
            {
                objSmtpMail.Encoding = objConstants.asMESSAGE_ENCODING_DEFAULT;
            }
            else
            {
                objSmtpMail.Encoding = objConstants.asMESSAGE_ENCODING_UTF8;
            }
            if (ctlFormat.SelectedIndex == 0)
            {
                objSmtpMail.BodyType = objConstants.asMESSAGE_BODY_PLAIN;
            }
            else
            {
                objSmtpMail.BodyType = objConstants.asMESSAGE_BODY_HTML;
            }
            objSmtpMail.Body = ctlBody.Text;

            // Stored in an Object variable so it can be passed by reference to Send.
            Email = objSmtpMail;
            objSmtpServer.Send(ref Email);

            // The result box shows the outcome of Send. Disconnect is reached only when the
            // earlier checks passed.
            ctlResult.Text = objSmtpServer.LastError + ": " + objSmtpServer.GetErrorDescription(objSmtpServer.LastError);

            objSmtpServer.Disconnect();
        }
    }
}
