/*
 * Runs a console walk-through of one SMS over an SMPP connection using the AXmsCtrl component.
 * Main clears the protocol object, seeds four object locals from its current settings, and passes
 * them by reference to ReadSmppProvider. ReadSmppProvider fills them from the console or, when the
 * server entry is empty, from a provider config file that LoadProviderConfigFromFile loads from
 * under the directory GetProvidersDirectory reads from the registry. Main then writes the values
 * back and connects, checking LastError after each call, where 0 counts as success. Only when the
 * connection succeeds does it read a recipient, send a text message, query its delivery status and
 * disconnect.
 */
using AXmsCtrl;
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SmppDemo
{
    static class SmppDemo
    {

// ------------------------------------------------------------------------------
// Main :: Show basic message flow
// ------------------------------------------------------------------------------
    [STAThread]
    public static void Main()
    {
        // The protocol object carries the connection settings and the LastError code read after
        // every step; the message object is handed to Send, and the constants object supplies the
        // message format value.
        AXmsCtrl.SmsProtocolSmpp smppProviderProtocol     = new AXmsCtrl.SmsProtocolSmpp();
        AXmsCtrl.SmsMessage      smppProviderMessage      = new AXmsCtrl.SmsMessage();
        AXmsCtrl.SmsConstants    smsConstants             = new AXmsCtrl.SmsConstants();
        // Stays null unless the send succeeds and QueryStatus is called.
        AXmsCtrl.SmsDeliveryStatus smppProviderMsgStatus  = null;
        
        // Server setting 
        object strServer;
        // The settings are held as object because ReadSmppProvider and LoadProviderConfigFromFile
        // take them as ref object parameters.
        object numPort;
        
        // Authentication
        object strSystemID;
        object strSystemPassword;
        
        // Result of send operations  
        object    sendOperationResult = null;
        
        // ------ Init SMPP Provider
        smppProviderProtocol.Clear();
        // Seeding from the cleared protocol object matters: if loading the config file fails,
        // LoadProviderConfigFromFile returns without assigning these, so the values written back
        // below are the ones read here.
        strServer           = smppProviderProtocol.Server;
        numPort             = smppProviderProtocol.ServerPort;
        strSystemID         = smppProviderProtocol.SystemID;
        strSystemPassword   = smppProviderProtocol.SystemPassword;
        
        // setup connection and -authentication
        ReadSmppProvider(smppProviderProtocol, ref strServer, ref numPort, ref strSystemID, ref strSystemPassword);      
        
        // setup connection settings
        smppProviderProtocol.Server         = Conversions.ToString(strServer);
        // numPort holds either an int from ReadSmppProvider or whatever the ServerPort property
        // returned; Conversions.ToInteger turns either into the int the property takes.
        smppProviderProtocol.ServerPort     = Conversions.ToInteger(numPort);    // 2775 is default for SMPP

        // setup authentication settings
        smppProviderProtocol.SystemID       = Conversions.ToString(strSystemID);
        smppProviderProtocol.SystemPassword = Conversions.ToString(strSystemPassword);
                
        // connect to provider
        
        Console.WriteLine("Connecting...");
        
        // Connect reports failure through LastError rather than a return value, so the code reads
        // LastError right after the call.
        smppProviderProtocol.Connect();

        Console.WriteLine("Connect, result: " + Conversions.ToString(smppProviderProtocol.LastError) + " (" + 
                          smppProviderProtocol.GetErrorDescription(smppProviderProtocol.LastError) + ")");
        
        // A nonzero code skips sending and disconnecting altogether and goes straight to the final
        // message.
        if (smppProviderProtocol.LastError == 0)
        {
            // ------ Send message
            
            // clear any existing data
            smppProviderMessage.Clear();

            // setup message related options
            smppProviderMessage.Recipient   = ReadRecipient();
            smppProviderMessage.Format      = smsConstants.asMESSAGEFORMAT_TEXT;
            smppProviderMessage.Data        = "ActiveXperts SMS and MMS Toolkit SMPP test message!";

            // send message
            Console.WriteLine("Sending...");  
            object messageArgument = smppProviderMessage;
            // Send takes its argument as ref object, hence the object local; its return value is
            // the message reference used for the status query below.
            sendOperationResult = smppProviderProtocol.Send(ref messageArgument);

            Console.WriteLine("Send, result: " + Conversions.ToString(smppProviderProtocol.LastError) + " (" + 
                              smppProviderProtocol.GetErrorDescription(smppProviderProtocol.LastError) + ")");
                              
            // The disconnect further down runs whether or not this send succeeded, as long as the
            // connection did.
            if (smppProviderProtocol.LastError == 0)
            {
                // ------ Check delivery status
                Console.WriteLine("Message Reference: " + sendOperationResult);
                // The reference is converted to string for QueryStatus, and the result is cast to
                // SmsDeliveryStatus; its fields are read only when LastError stays 0.
                smppProviderMsgStatus = (SmsDeliveryStatus) smppProviderProtocol.QueryStatus(Conversions.ToString(sendOperationResult), -1);
             
                      
                if (smppProviderProtocol.LastError != 0)
                {
                    Console.WriteLine("Failed to check delivery, error: " + Conversions.ToString(smppProviderProtocol.LastError));
                }
                else 
                {
                    Console.WriteLine("Status (" + sendOperationResult + "): " + smppProviderMsgStatus.Status.ToString() + 
                                      " (" + smppProviderMsgStatus.StatusDescription + ")");
                }
            }

            // ------ Disconnect
                
            Console.WriteLine("Disconnecting...");
            smppProviderProtocol.Disconnect();
            Console.WriteLine("Disconnected.");
        }
        
        Console.WriteLine("Ready.");
        // Pauses for 3000 ms, about three seconds, so the output stays readable before the process
        // exits.
        System.Threading.Thread.Sleep(3000);
         
    }        
        
        
        
        
// ------------------------------------------------------------------------------
// ReadSmppProvider :: Reads SMPP provider settings from user-input
// ------------------------------------------------------------------------------
   private static void ReadSmppProvider (object objSmppProtocol, ref object strServer, ref object numPort, ref object strSystemID, ref object strSystemPassword)
   {
       Console.WriteLine("Enter SMPP provider. Type <ENTER> to use the free ActiveXperts SMPP gateway: ");
       Console.Write("  > ");
       strServer = Console.ReadLine();
       
       // An empty entry selects the preset provider, whose settings come from a file under the
       // install directory, and then no port, ID or password is asked for. The comparison runs on
       // the object holding the typed text and is case-sensitive, because the text-compare flag is
       // false.
       if (
           Operators.ConditionalCompareObjectEqual(strServer, "", false)
          )
           
       {
           // load server info from default config file
           LoadProviderConfigFromFile(objSmppProtocol, GetProvidersDirectory() + "\\\\Providers\\\\Sms\\\\Smpp\\\\activexperts.smpp", ref strServer, ref numPort, ref strSystemID, ref strSystemPassword);
       }
       
       
       else
       {
           Console.WriteLine("Enter port. Type <ENTER> to use default port 2775: ");
           Console.Write("  > ");
           
           string strTemp  = Console.ReadLine();
           // Empty input gives port 2775; any other input goes through int.Parse, so typing 2776
           // gives 2776.
           if (Operators.CompareString(strTemp, "", false)==0)
               numPort = 2775;
               else
               numPort = int.Parse(strTemp);
               
               
               
           Console.WriteLine("Enter SystemID (account ID to login to the provider): ");
           Console.Write("  > ");
           strSystemID = Console.ReadLine();

           
           Console.WriteLine("Enter SystemPassword (password associated with account ID): ");
           Console.Write("  > ");
           strSystemPassword = Console.ReadLine();
       }
       


       // This summary prints on both paths: it shows the typed values, the values loaded from the
       // file, or the seeded values if loading left them unchanged.
       Console.WriteLine("\r\nProvider settings: ");
       Console.WriteLine("  Server: " + strServer);
       Console.WriteLine("  ServerPort: " + numPort);
       Console.WriteLine("  SystemID: " + strSystemID);
       Console.WriteLine("  SystemPassword: " + strSystemPassword);
       Console.WriteLine("");
    }



// ------------------------------------------------------------------------------
// ReadRecipient :: Reads recipient from user-input
// ------------------------------------------------------------------------------
    private static string ReadRecipient()
    {
        string strSender    = "";
        string strInput     = "";
        
        Console.WriteLine("Enter recipient (must start with a '+') : ");
        // Loops until an entry is accepted; strSender stays empty after each rejected entry, so
        // the prompt repeats.
        while(string.Compare(strSender, "", false)==0)
        {    
            // display prompt
            Console.Write("  > ");
            
            // read recipient
            strInput = Console.ReadLine();
            
            // Accepts only input that starts with '+' and is longer than one character: '+' alone
            // and '12345' are rejected, while '+12345' is accepted.
            if (
                   (string.Compare(Strings.Left(strInput,1), "+", false)==0)   // strInput starts with a '+'
                && ((strInput.Length > 1))                                     // check for LENGTH > 1, to make sure user just didn't type in '+'
               )
            {
                strSender = strInput;
            }
        }
        

        Console.WriteLine("  Recipient: " + strSender + "\r\n");
        
        return strSender;
    }
    
    
// ------------------------------------------------------------------------------
// ReadYesNo :: Ask user a yes/no question 
// ------------------------------------------------------------------------------
    private static bool ReadYesNo(ref object strTitle)
    {
        // Writes the prompt without a newline, reads one line and then prints a blank line.
        Console.Write(strTitle);
        string strInput = Console.ReadLine();Console.WriteLine();
        // Any answer starting with y or Y counts as yes: 'yes' and 'Yup' give true, while 'no' or
        // an empty line give false.
        if (strInput.StartsWith("y") || strInput.StartsWith("Y"))
            return true;
            else
            return false;
    }

   
// ------------------------------------------------------------------------------
// LoadProviderConfigFromFile :: Loads SMPP provider config from the given file
// ------------------------------------------------------------------------------
    public static void LoadProviderConfigFromFile (object objSmppProtocol, object strCfgFile, ref object strServer, ref object numPort, ref object strSystemID, ref object strSystemPassword)
    {
        // Works through reflection on an untyped object: it calls ProviderLoadConfig with the file
        // path, and the protocol object then reports the outcome through its LastError property.
        objSmppProtocol.GetType().InvokeMember("ProviderLoadConfig", System.Reflection.BindingFlags.InvokeMethod, null, objSmppProtocol, new object[1] {  strCfgFile });
        
        if (  Conversions.ToInteger(objSmppProtocol.GetType().InvokeMember("LastError", System.Reflection.BindingFlags.GetProperty, null, objSmppProtocol, new object[0] {  }))
            != (0)
           )
        {
            // A nonzero LastError returns at once, leaving all four ref arguments with the values
            // the caller passed in.
            return;
        }
        
        // Copies the settings the config file placed on the protocol object back into the caller's
        // variables: Server, ServerPort, SystemID and SystemPassword.
        strServer       = objSmppProtocol.GetType().InvokeMember("Server", System.Reflection.BindingFlags.GetProperty, null, objSmppProtocol, new object[0] {  });
        numPort         = objSmppProtocol.GetType().InvokeMember("ServerPort", System.Reflection.BindingFlags.GetProperty, null, objSmppProtocol, new object[0] {  });
        strSystemID     = objSmppProtocol.GetType().InvokeMember("SystemID", System.Reflection.BindingFlags.GetProperty, null, objSmppProtocol, new object[0] {  });
        strSystemPassword = objSmppProtocol.GetType().InvokeMember("SystemPassword", System.Reflection.BindingFlags.GetProperty, null, objSmppProtocol, new object[0] {  });
    }


// ------------------------------------------------------------------------------
// GetProvidersDirectory :: Reads the install directory from registry and returns it.
// ------------------------------------------------------------------------------
    private static string GetProvidersDirectory()
    {
        // ------ Open Registry, and retrieve entry 'InstallRoot'
        Microsoft.Win32.RegistryKey rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\ActiveXperts\\SMS and MMS Toolkit", false);
        // The subkey is opened read-only through the false argument, and the InstallRoot value is
        // converted to string; the key is closed before the path is returned.
        string strResult = rk.GetValue("InstallRoot").ToString();
        rk.Close();
        
        return strResult;
        
    }
    
    
    }

}
