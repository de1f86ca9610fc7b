/*
 * Opens a TCP connection in telnet mode through the ASOCKETLib Tcp object, reads the server's
 * first output, sends one command and shows what came back. Each step runs only while rc is zero,
 * so rc reports the first call that failed. Disconnect runs at the end regardless of the result.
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
    public partial class telnet : System.Web.UI.Page
    {
        public Tcp objTcp = new Tcp();
        public SocketConstants objConstants = new SocketConstants();

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                ctlInfo.Text = "Build: " + objTcp.Build + "; Module: " + objTcp.Module;
                ctlHost.Text = "telnet.demo-server.example";
                ctlPort.Text = "23";
                ctlCommand.Text = "library";
                ctlResult.Text = "";
                ctlReceived.Text = "";
            }
        }

        protected void ctlConnect_Click(object sender, EventArgs e)
        {
            ctlResult.Text = "";
            ctlReceived.Text = "";

            objTcp.Clear();

            // Set before Connect, so the protocol is already in place when the connection is made.
            objTcp.Protocol = objConstants.asSOCKET_PROTOCOL_TELNET;

            objTcp.Connect(ctlHost.Text, Int32.Parse(ctlPort.Text));
            int rc = objTcp.LastError;

            if (rc == 0)
            {
                ctlReceived.Text = objTcp.ReceiveString();
                rc = objTcp.LastError;
            }
    
            // Both Sleep calls run even after a failure, so every click waits through them before
            // it returns.
            objTcp.Sleep(3000);
            
            if (rc == 0)
            {
                objTcp.SendString(ctlCommand.Text);
                rc = objTcp.LastError;
            }

            objTcp.Sleep(3000);

            if (rc == 0)
            {
                // The reply is appended after a line break so the first output stays visible above
                // it.
                ctlReceived.Text = ctlReceived.Text + "\r\n" + objTcp.ReceiveString();
                rc = objTcp.LastError;
            }

            ctlResult.Text = rc + ": " + objTcp.GetErrorDescription(rc);

            objTcp.Disconnect();
        }
    }
}
