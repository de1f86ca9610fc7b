// Loop through console input to collect 
// parameters for sending a message.
// Create a new message and send it to
// the target recipient.

namespace SmtpDemo
{
    class Program
    {
        static void Main(string[] args)
        {
            // Create a SMTP objects
            AEMAILLib.SmtpMail sMail = new AEMAILLib.SmtpMailClass();
            AEMAILLib.SmtpServer sServer = new AEMAILLib.SmtpServerClass();
            AEMAILLib.EmailConstants sConstants = new AEMAILLib.EmailConstantsClass();

            // Input parameters
            string strSMTPServer = "";
            string strSMTPAccount = "";
            string strSMTPPassword = "";

            string strFrom = "";
            string strTo = "";
            string strCc = "";
            string strBcc = "";
            string strAtt = "";
            string strSecure = "";

            // Display version and expiration information
            System.Console.WriteLine("ActiveEmail " + sServer.Build + ", Module " + sServer.Module);
            System.Console.WriteLine("Expiration Date: " + sServer.ExpirationDate + "\r\n");

            // Read SMTP server
            strSMTPServer = ReadInput("SMTP server", false);

            // Read SMTP SSL
            do
            {
                strSecure = ReadInput("Is " + strSMTPServer + " a secure SMTP server (y/n)?", false).ToUpper();
            }
            while (strSecure.StartsWith("Y") == false && strSecure.StartsWith("N") == false);

            // Connect to the server
            sServer.Clear();

            if (strSecure.StartsWith("Y"))
            {
                // Clear() comes first so it cannot undo the secure setting; only the secure choice
                // sets a port, 465.
                sServer.SetSecure(465);
            }

            // Optional SMTP credentials
            strSMTPAccount = ReadInput("SMTP server account (optional)", true);
            if (strSMTPAccount.Length > 0)
            {
                // The password is asked for only when an account was given, so an empty account
                // connects with two empty strings.
                strSMTPPassword = ReadInput("SMTP server password", true);
            }

            // Log into target mail server
            sServer.Connect(strSMTPServer, strSMTPAccount, strSMTPPassword);
            System.Console.WriteLine("Connect, result: " + sServer.LastError + " (" + sServer.GetErrorDescription(sServer.LastError) + ")");

            // LastError of 0 means the connect succeeded; on any other value no message is built
            // and the program goes straight to the final wait.
            if (sServer.LastError == 0)
            {
                // Get FROM address
                sMail.Clear();
                strFrom = ReadInput("FROM address", false);
                sMail.FromAddress = strFrom;
                sMail.FromName = strFrom;

                // Get TO address
                strTo = ReadInput("TO address", false);
                // The address is passed as the display name too, since no separate name is asked
                // for.
                sMail.AddTo(strTo, strTo);

                // Get Cc address (optional)
                strCc = ReadInput("CC address (optional)", true);
                // Blank optional answers come back as an empty string from ReadInput, so this test
                // skips the header.
                if (strCc != "")
                {
                    sMail.AddCc(strCc, strCc);
                }

                // Get BCc address (optional)
                strBcc = ReadInput("BCC address (optional)", true);
                if (strBcc != "")
                {
                    sMail.AddBcc(strBcc, strBcc);
                }

                // Set headers
                sMail.Encoding = sConstants.asMESSAGE_ENCODING_DEFAULT;
                sMail.BodyType = sConstants.asMESSAGE_BODY_PLAIN;
                sMail.Priority = sConstants.asMESSAGE_PRIORITY_MEDIUM;

                // Get Subject
                sMail.Subject = ReadInput("Subject", false);

                // Get message body
                sMail.Body = ReadInput("Enter message: ", false);

                // Add attachment (optional)
                strAtt = ReadInput("Attachment file (optional)", true);
                if (strAtt != "")
                {
                    sMail.AddAttachment(strAtt);
                }

                // Send the message
                object sMailRef = sMail;
                // Send takes the message by reference as an object, so it is passed through a
                // local object variable.
                sServer.Send(ref sMailRef);
                System.Console.WriteLine("Send, result: " + sServer.LastError + " (" + sServer.GetErrorDescription(sServer.LastError) + ")");

                // Disconnect from target mail server
                sServer.Disconnect();
                System.Console.WriteLine("Disconnected.");
            }

            // Final message and wait
            System.Console.WriteLine("Ready.");
            // Keeps the window open three seconds so the results can be read before the console
            // closes.
            System.Threading.Thread.Sleep(3000);
        }    

        // Handle actual input of a value from the user
        private static string ReadInput(string strTitle, bool bAllowEmpty)
        {
            // By default, return a blank value
            string strInput = "";
            string strReturn = "";

            // Output the title
            System.Console.WriteLine(strTitle);

            // Read input from the user until it's valid
            do
            {
                // Show a prompt and read the next line typed.
                System.Console.Write("  > ");
                strInput = System.Console.ReadLine();
                // Only a non-empty line is kept, so a blank entry never replaces a value already
                // read.
                if (strInput.Length > 0)
                {
                    strReturn = strInput;
                }
            } 
            while (strReturn == "" && bAllowEmpty == false);

            // Return the result
            return strReturn;
        }
    }
}
