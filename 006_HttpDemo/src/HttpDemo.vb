' Fetches a web page without SSL or POST and prints the library build, two response headers and
' the page body to the console. Main gets the URL from ReadInput, connects, then reads only while
' LastError stays zero, checking it after each call.
Imports ASOCKETLib
Imports System.Threading

Module HttpDemo
    Sub Main()
        Dim http As New XHttp
        Dim strContent As String
        Dim strUrl As String = ""
        strContent = ""

        Console.WriteLine("ActiveSocket " & http.Build & ", Module " & http.Module)
        Console.WriteLine("Expiration Date: " & http.ExpirationDate & vbNewLine)

        strUrl = ReadInput("Enter a URL. Leave it blank to use an ActiveXperts URL:", "www.activexperts.com/products")
        Console.WriteLine("URL: " & strUrl)

        http.UseSSL = 0
        http.UsePost = 0

        http.Connect(strUrl)
        Console.WriteLine("Connect, result: " & http.LastError.ToString & " (" & http.GetErrorDescription(http.LastError) & ")")
        ' A failed connect skips every read and the disconnect, but the program still prints Ready
        ' and pauses.
        If (http.LastError = 0) Then

            strContent = http.ReadHeader(37)
            If (http.LastError = 0) Then Console.WriteLine("Header(Server): " & strContent)

            strContent = http.ReadHeader(1)
            If (http.LastError = 0) Then Console.WriteLine("Header(Content-Type): " & strContent)

            ' Each read is printed only if it left LastError at zero, so a failed header read does
            ' not prevent the body read.
            strContent = http.ReadData
            If (http.LastError = 0) Then Console.WriteLine(strContent)

            http.Disconnect()
            Console.WriteLine("Disconnect, result: " & http.LastError.ToString & " (" & http.GetErrorDescription(http.LastError) & ")")
        End If

        ' -------------------------------------------------------------------------
        ' End of sample
        ' -------------------------------------------------------------------------
        Console.WriteLine("Ready.")
        ' Keeps the console window open for five seconds before exit.
        Thread.Sleep(5000)

    End Sub


    ' -------------------------------------------------------------------------
    ' Supporting functions
    ' -------------------------------------------------------------------------
    Private Function ReadInput(ByVal strTitle As String, ByVal strDefault As String) As String
        Dim strInput As String = ""

        ' Show message
        Console.WriteLine(strTitle)
        Console.Write("  > ")

        ' Ask user for input
        strInput = Console.ReadLine()

        ' If result is blank, use default
        If (strInput = "") Then strInput = strDefault

        ' Return result
        ReadInput = strInput
    End Function
End Module
