using System;
using System.Linq;
using ASOCKETLib;

//
// Description:	This example demonstrates how to retrieve a file from a TFTP server.
//

namespace TftpGetDemo
{
    class Program
    {
        static void Main(string[] args)
        {
            System.String sServer = System.Configuration.ConfigurationManager.AppSettings["TftpServer"];		// TFTP server name, from App.config
            System.String sSource = "test.txt";			// source (remote) filename
            System.String sTarget = "test.txt";			// Destination (local) filename

            // The TftpServer interface is created through its COM coclass TftpServerClass.
            ASOCKETLib.TftpServer objTftpS = new ASOCKETLib.TftpServerClass();
            
            System.Console.WriteLine(
                "ActiveSocket "
                + objTftpS.Build
                + ", Module "
                + objTftpS.Module);
            
            System.Console.WriteLine(
                "Expiration Date: "
                + objTftpS.ExpirationDate
                + "\r\n");

            // HostPort must be set before Get, since the port applies to the request Get sends; 69
            // is the standard TFTP port.
            objTftpS.HostPort = 69;
            // Get blocks until the transfer ends; its outcome is read only from LastError
            // afterwards, not from a return value.
            objTftpS.Get(sServer, sSource, sTarget);

            System.Console.WriteLine(
                "Get, result: "
                + objTftpS.LastError
                + " ("
                + objTftpS.GetErrorDescription(objTftpS.LastError)
                + ")");
        }
    }
}
