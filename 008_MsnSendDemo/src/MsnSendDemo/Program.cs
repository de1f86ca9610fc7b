/*
 * Prompts on the console for an account, password, message and recipient, loads them into an
 * ASOCKETLib Msn object and sends one message. The result is read afterwards from LastError and
 * printed with its text description, then the program pauses five seconds before exiting.
 */
using System;
using ASOCKETLib;
using System.Threading;
namespace MSNSendDemo
{
    class Program
    {
        static void Main(string[] args)
        {
            ASOCKETLib.Msn objMsnApp = new ASOCKETLib.Msn();
            Console.WriteLine("ActiveSocket " + objMsnApp.Build + ", Module " + objMsnApp.Module);
            Console.WriteLine("Expiration Date: " + objMsnApp.ExpirationDate + "\r\n");
            Console.WriteLine("Send MSN Message... ");
            string strAccount = ReadString("Account: ");
            string strPassword = ReadString("Password: ");
            string strMessage = ReadString("Message: ");
            string strRecipient = ReadString("Recipient: ");
            objMsnApp.Clear();
            objMsnApp.MsnAccount = strAccount;
            objMsnApp.MsnPassword = strPassword;
            objMsnApp.Message = strMessage;
            objMsnApp.AddRecipient(strRecipient);
            Console.WriteLine("Sending...");
            objMsnApp.Send();
            // Send's outcome is read from LastError, and that same code is passed to
            // GetErrorDescription for its text.
            Console.WriteLine("Send, result: " + objMsnApp.LastError.ToString() + " (" + objMsnApp.GetErrorDescription(objMsnApp.LastError) + ")");
            Console.WriteLine("\r\nReady.");
            Thread.Sleep(5000);
        }

        private static string ReadString(string strQuery)
        {
            string strText = "";
            Console.WriteLine(strQuery);
            do
            {
                Console.Write("  > ");
                strText = Console.ReadLine();
            }
            while (strText == "");
            return strText;
        }
    }
}
