/*
 * Prompts the console user for an SSH host, user name, optional password, optional private key
 * file and a command, then hands them to an ASOCKETLib Ssh object and runs the command. All
 * settings must be assigned before Run, since the result properties are read after it. LastError,
 * with its description, and any protocol error are always printed; captured standard error and
 * standard output are shown only when LastError is 0.
 */
using System;
using System.Threading;

namespace SshDemo
{
    class SshDemo
    {
        [STAThread]
        static void Main(string[] args)
        {
            // create ActiveSocket object
            ASOCKETLib.Ssh sock = new ASOCKETLib.SshClass();
            Console.WriteLine("ActiveSocket " + sock.Build + ", Module " + sock.Module);
            Console.WriteLine("Expiration Date: " + sock.ExpirationDate + "\r\n");

            // populate host
            sock.Host = ReadInput("Enter host or IP address:", false);

            // accept host key automatically
            sock.AcceptHostKey = -1;

            // set username and password
            sock.UserName = ReadInput("Enter user name:", false);
            sock.Password = ReadInput("Enter password (leave blank for no password):", true);

            // for public/private key authentication
            sock.PrivateKeyFile = ReadInput("Enter private key file (leave blank for no file):", true);

            // populate command to execute
            sock.Command = ReadInput("Enter command:", false);


            // run the operation
            Console.WriteLine("Run...");
            sock.Run();

            // show actual result
            Console.WriteLine("Run, result: " + sock.LastError + " (" + sock.GetErrorDescription(sock.LastError) + ")");

            // show protocol error
            if (sock.ProtocolError != "")
            {
                Console.WriteLine("ProtocolError: " + sock.ProtocolError);
            }

            // print results if overall call was a success
            if (sock.LastError == 0)
            {
                // Standard error is written before standard output, each under its own label, even
                // when empty.
                Console.WriteLine("STDERR: ");
                Console.WriteLine(sock.StdErr);

                Console.WriteLine("STDOUT: ");
                Console.WriteLine(sock.StdOut);
            }

            Console.WriteLine("Ready.");
            // Holds the output on screen for three seconds before Main returns.
            Thread.Sleep(3000);
        }

        /// <summary>
        /// Writes the title once, then repeats the "  &gt; " prompt until a non-empty line arrives;
        /// with bAllowEmpty true the loop ends after the first line, so a blank entry returns an
        /// empty string.
        /// </summary>
        private static string ReadInput(string strTitle, bool bAllowEmpty)
        {
            string strInput;

            string strRes = "";

            Console.WriteLine(strTitle);
            do
            {
                Console.Write("  > ");
                strInput = Console.ReadLine();

                // Only length is checked, so a line holding just a space counts as input and is
                // returned unchanged.
                if (strInput.Length > 0)
                {
                    strRes = strInput;
                }
            } while (strRes == "" && bAllowEmpty == false);

            return strRes;
        }
    }
}
