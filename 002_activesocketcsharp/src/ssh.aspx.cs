/*
 * Runs a single command on a remote host over SSH through the ASOCKETLib Ssh object and shows its
 * standard output, standard error and status. The Run click clears the outputs and resets the
 * component. It then copies every form field into the component, including the password, the
 * private key file path and the script timeout, before calling Run.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
    public partial class ssh : System.Web.UI.Page
    {
        public Ssh objSsh = new Ssh();
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                ctlInfo.Text = "Build: " + objSsh.Build + "; Module: " + objSsh.Module;
                ctlHost.Text = "192.168.31.98";
                ctlPort.Text = "22";
                ctlUser.Text = "root";
                ctlPassword.Text = "";
                ctlPrivateKeyFile.Text = "";
                ctlCommand.Text = "/bin/ls -als $HOME";
                ctlTimeout.Text = "5000";
                ctlResult.Text = "";
                ctlStdOut.Text = "";
                ctlStdErr.Text = "";
            }
        }

        protected void ctlRun_Click(object sender, EventArgs e)
        {
            ctlResult.Text = "";
            ctlStdOut.Text = "";
            ctlStdErr.Text = "";

            objSsh.Clear();

            objSsh.Host = ctlHost.Text;
            // Port and timeout go through Int32.Parse, so blank or non-numeric text throws instead
            // of reaching the component.
            objSsh.Port = Int32.Parse(ctlPort.Text);
            objSsh.UserName = ctlUser.Text;
            objSsh.Password = ctlPassword.Text;
            objSsh.PrivateKeyFile = ctlPrivateKeyFile.Text;
            objSsh.Command = ctlCommand.Text;
            objSsh.ScriptTimeOut = Int32.Parse(ctlTimeout.Text);
            
            objSsh.Run();

            // Output is copied whether or not Run succeeded, because LastError is not checked
            // first. After a failure these boxes show whatever the component holds.
            ctlStdOut.Text = objSsh.StdOut;
            ctlStdErr.Text = objSsh.StdErr;        
            
            ctlResult.Text = objSsh.LastError + ": " + objSsh.GetErrorDescription(objSsh.LastError);
        }
    }
}
