''' <summary>
''' Console demo that prompts for a RADIUS server, user, password and shared secret, then runs one
''' access check with the ActiveSocket Radius object. It prints the resulting error code and its
''' description.
''' </summary>
Module RadiusDemo
    Sub Main()

        Dim oRadius As New ASOCKETLib.Radius
        System.Console.WriteLine("ActiveSocket " + oRadius.Build + ", Module " + oRadius.Module)
        System.Console.WriteLine("Expiration Date: " + oRadius.ExpirationDate + vbCrLf)

        ' clear the radius object just in case
        oRadius.Clear()

        'do the radius auth
        Dim strRadiusServer As String
        Dim strUser As String
        Dim strPass As String
        Dim strSecret As String

        strRadiusServer = ReadInput("Enter a hostname or IP address of the RADIUS server")
        strUser = ReadInput("Enter User")
        strPass = ReadInput("Enter Password")
        strSecret = ReadInput("Enter Secret")

        ' The outcome is not taken from a return value here; it is read afterward from LastError,
        ' which the next statement prints as a code and its text.
        oRadius.CheckAccess(strRadiusServer, strUser, strPass, strSecret)

        System.Console.WriteLine("CheckAccess, result: " + _
            oRadius.LastError.ToString + _
            " (" + oRadius.GetErrorDescription(oRadius.LastError) + ")")
        System.Console.WriteLine("Ready.")

        'Let User check descriptions for error codes
        System.Threading.Thread.Sleep(5000)

    End Sub


    Private Function ReadInput(ByVal strTitle As String) As String
        Dim strTemp As String = ""

        System.Console.WriteLine(strTitle)
        ' Repeats the prompt until a nonempty line is entered, so none of the four inputs is
        ' blank.
        While strTemp = ""
            System.Console.Write("  > ")
            strTemp = System.Console.ReadLine()
        End While

        Return strTemp
    End Function

End Module
