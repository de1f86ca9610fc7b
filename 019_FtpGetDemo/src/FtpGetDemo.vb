' Lists a directory on an FTP server: it connects anonymously in binary mode, changes to a fixed
' folder and prints each entry's name, type, size and dates. Every call reports status through the
' shared LastError property, and each step runs only if the previous one left it at zero.
Imports ASOCKETLib

Module FtpGetDemo
  Public Sub Main()
    ' Core object
    Dim objFtpServer As FtpServer = New FtpServer
    ' Data
    Dim objFtpFile As FtpFile = Nothing
    Dim strData As String = ""

    ' Prints library details before any network call.
    Console.WriteLine( "ActiveSocket " + objFtpServer.Build + ", Module " + objFtpServer.Module )
    Console.WriteLine( "Expiration Date: " + objFtpServer.ExpirationDate + vbCrLf )

    ' Transfer the data in binary mode
    objFtpServer.BinaryTransfer = True

    ' Connect to the FTP server
    objFtpServer.Connect( "ftp.sample-host.example", "anonymous", "me@myself.dom" )
    Console.WriteLine( "Connect, result: " + objFtpServer.LastError.ToString + " (" + objFtpServer.GetErrorDescription( objFtpServer.LastError ) + ")" )

    ' Any nonzero code skips all remaining FTP steps.
    If objFtpServer.LastError = 0 Then
      ' Change directory 
      objFtpServer.ChangeDir( "/Samples/ASocket" )
      Console.WriteLine( "ChangeDir, result: " + objFtpServer.LastError.ToString + " (" + objFtpServer.GetErrorDescription( objFtpServer.LastError ) + ")" )

      If objFtpServer.LastError = 0 Then
        'Get Directory
        objFtpFile = objFtpServer.FindFirstFile()

        Console.WriteLine( "FindFirstFile, result: " + objFtpServer.LastError.ToString + " (" + objFtpServer.GetErrorDescription( objFtpServer.LastError ) + ")" )

        ' A nonzero code from FindNextFile ends the loop before its entry is read.
        Do While objFtpServer.LastError = 0
          Console.WriteLine( "Name: " + objFtpFile.Name )
          ' Ampersand turns Boolean and numeric values into text.
          Console.WriteLine( "   IsDirectory: " & objFtpFile.IsDirectory )
          Console.WriteLine( "   Size (bytes): " & objFtpFile.Size )
          Console.WriteLine( "   Creation date (seconds): " & objFtpFile.DateSeconds )
          Console.WriteLine( "   Creation date: " + objFtpFile.Date )

          objFtpFile = objFtpServer.FindNextFile()

          Console.WriteLine( "FindNextFile, result: " + objFtpServer.LastError.ToString + " (" + objFtpServer.GetErrorDescription( objFtpServer.LastError ) + ")" )
        Loop
      End If

      ' Disconnect 
      objFtpServer.Disconnect()
      ' Disconnect runs even if ChangeDir failed.
      Console.WriteLine( "Disconnect, result: " + objFtpServer.LastError.ToString + " (" + objFtpServer.GetErrorDescription( objFtpServer.LastError ) + ")" )
    End If

    Console.WriteLine( "Ready." )
    ' Keeps the console open five seconds.
    System.Threading.Thread.Sleep( 5000 )
  End Sub
End Module
