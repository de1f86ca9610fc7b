/*
 * Prompts for a POP3 server, account and password, optionally switches the client to a secure
 * port, connects, and lists the date, sender and subject of each inbox message by number. All
 * calls go through one Pop3ServerClass instance. Its LastError is checked after Connect and after
 * each header fetch, and zero means success. Listing and Disconnect happen only when the
 * connection succeeded.
 */
namespace Pop3Demo
{
    using System;
    using System.Threading;
    using AEMAILLib;

    internal class Program
    {
        private static void Main(string[] args)
        {
            var objpop3 = new Pop3ServerClass();
            IPop3Mail objpop3Mail = null;
            var objEmailConstants = new EmailConstantsClass();

            // Display information about AEMAILLib
            Console.WriteLine("ActiveEmail " + objpop3.Build + ", Module " + objpop3.Module);
            Console.WriteLine("Expiration Date: " + objpop3.ExpirationDate + "\r\n");

            var strPopServer = ReadInput("POP3 server", false);
            var strPOPUser = ReadInput("POP3 mailbox account", false);
            var strPOPPass = ReadInput("POP3 password", false);
            string strprompt;
            do
            {
                // The input is upper-cased and only its first letter is checked, so "yes" or
                // "nope" are accepted; anything else repeats the question.
                strprompt = ReadInput("Is " + strPopServer + " a secure POP3 server (y/n)?", false).ToUpper();
            } while (!strprompt.StartsWith("Y") && !strprompt.StartsWith("N"));

            if (strprompt.StartsWith("Y"))
            {
                // SetSecure runs before Connect, so the connection uses port 995, the standard
                // POP3-over-TLS port.
                objpop3.SetSecure(995);
            }

            // Connect to mail server
            objpop3.Connect(strPopServer, strPOPUser, strPOPPass);
            Console.WriteLine("Connect, result: " + objpop3.LastError + " (" + objpop3.GetErrorDescription(objpop3.LastError) + ")");

            if (objpop3.LastError == 0)
            {
                var msgCount = objpop3.CountMessages();
                Console.WriteLine("#Messages in inbox: " + msgCount);

                // Iterate through messages listing date, from and subject
                int msgNumber = 1;
                // Messages are numbered from 1 to msgCount inclusive, so an empty inbox skips the
                // loop.
                while (msgNumber <= msgCount)
                {
                    objpop3Mail = (Pop3Mail)objpop3.GetEmailHeader(msgNumber);
                    // A failed header fetch is skipped without output, and the next message is
                    // still tried.
                    if (objpop3.LastError == 0)
                    {
                        Console.WriteLine(objpop3Mail.Date);
                        Console.WriteLine("  From: " + objpop3Mail.FromAddress);
                        Console.WriteLine("  Subject: " + objpop3Mail.Subject);
                    }

                    msgNumber += 1;
                }

                // Disconnect
                objpop3.Disconnect();
                Console.WriteLine("Disconnected.");
            }

            Console.WriteLine("Ready.");
            Thread.Sleep(3000);
        }

        private static string ReadInput(string strTitle, bool bAllowEmpty)
        {
            string strInput;
            string strAllInput = "";
            Console.WriteLine(strTitle);
            do
            {
                Console.Write("  > ");
                strInput = Console.ReadLine();
                // Blank lines never overwrite a value. With bAllowEmpty false the loop repeats
                // until a non-empty line is entered; with true it returns after the first line,
                // possibly "".
                if (strInput.Length > 0)
                {
                    strAllInput = strInput;
                }
            } while ((strAllInput == "" && !bAllowEmpty));
            return strAllInput;
        }
    }
}
