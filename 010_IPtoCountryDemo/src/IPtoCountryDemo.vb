' Looks up the country of a host or IP address from the console and prints it. Main shows
' component details, gets a non-empty host from ReadHost, sets it on an IPtoCountry object and
' calls Query, then reports LastError with its description.
Imports System.Threading
Imports ASOCKETLib

Module IPtoCountryDemo

    Private Function ReadHost() As String
        Dim host As String = ""

        Console.WriteLine("Enter host or IPaddress : ")
        ' Re-prompts until the entered line is non-empty; a line of only spaces is accepted.
        While host = ""
            Console.Write("  > ")
            host = Console.ReadLine
        End While

        Console.WriteLine("  Host: " & host & vbNewLine)
        Return host
    End Function

    <STAThread()>
    Public Sub Main()
        Dim asocket As IPtoCountry
        asocket = New IPtoCountry
        Console.WriteLine("ActiveSocket " + asocket.Build + ", Module " + asocket.Module)
        Console.WriteLine("Expiration Date: " + asocket.ExpirationDate + vbCrLf)

        asocket.Host = ReadHost()

        asocket.Query()
        Console.WriteLine("Query, result: " + asocket.LastError.ToString + " (" + asocket.GetErrorDescription(asocket.LastError) + ")")
        ' Country fields are printed only when Query reported zero.
        If asocket.LastError = 0 Then
            Console.WriteLine(asocket.Host + ":")
            Console.WriteLine("  Country:" + asocket.CountryName)
            Console.WriteLine("  CountryCode:" + asocket.CountryCode)
            Console.WriteLine("  CountryCodeEx:" + asocket.CountryCodeEx)
        End If

        Console.WriteLine("Ready.")
        ' Pauses five seconds so the output stays visible before exit.
        Thread.Sleep(5000)
    End Sub

End Module
