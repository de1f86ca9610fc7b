' Asks the user for a time server, queries it through the library's Ntp object and prints the
' server's clock and its offset from the local clock. Main calls ReadTimeServer, then GetTime, and
' prints the date fields and offset only when LastError is zero.
Imports System.Threading

Module NtpDemo
	Sub Main()

           Dim objNtp As ASOCKETLib.Ntp = New ASOCKETLib.Ntp
           Dim sTimeServer As String = ""
           
           Console.WriteLine("ActiveSocket " + objNtp.Build + ", Module " + objNtp.Module)
           Console.WriteLine("Expiration Date: " + objNtp.ExpirationDate + vbCrLf)
           
           
           sTimeServer = ReadTimeServer()

           ' Failure is reported through LastError rather than a return value, so it must be read
           ' after this call.
           objNtp.GetTime(sTimeServer)
           Console.WriteLine("GetTime, result: " + objNtp.LastError.ToString() + " (" + objNtp.GetErrorDescription(objNtp.LastError) + ")")

           If objNtp.LastError = 0 Then
               Console.WriteLine("Time on timeserver: " + objNtp.Year.ToString() + "/" + objNtp.Month.ToString() + "/" + objNtp.Day.ToString() + " " + objNtp.Hour.ToString() + ":" + objNtp.Minute.ToString() + ":" + objNtp.Second.ToString())
               Console.WriteLine("Difference between Time Server and Local Computer: " + objNtp.LocalOffsetSeconds.ToString() + " seconds")
           End If

           Console.WriteLine("")
           Console.WriteLine("Ready.")
           ' Keeps the output visible before the console closes.
           Thread.Sleep(5000)
       
       End Sub
       
       Private Function ReadTimeServer() As String
           Dim sTimeServer As String = ""

           Console.WriteLine("Enter a Time Server (leave it blank for a demo time server): ")
           Console.Write("  > ")
           sTimeServer = Console.ReadLine()

           ' VB string equality treats Nothing as empty, so end of input also picks the default
           ' server.
           If sTimeServer = "" Then
               sTimeServer = "ntp.timeserver.example"
           End If

           Console.WriteLine("  Time-server: " + sTimeServer + vbCrLf)

           Return sTimeServer
       End Function
       
End Module
