' Prints the ActiveSocket component's build, module and expiration details, collects an MSN
' account, password, message and recipient, sends the message through an Msn object, and reports
' the resulting error code with its description.
Imports ASOCKETLib
Namespace MsnSendDemo
Module MsnSendDemo

    <STAThread()> _
    Sub Main()
        Dim objMSN As New Msn()
        Dim strAccount As String
        Dim strPassword As String
        Dim strMessage As String
        Dim strRecipient As String

        Console.WriteLine("ActiveSocket " & objMSN.Build & ", Module " & objMSN.Module)
        Console.WriteLine("Expiration Date: " & objMSN.ExpirationDate & vbCrLf)
        Console.WriteLine("Send MSN Message... ")

        strAccount = ReadInput("Account: ")
        strPassword = ReadInput("Password: ")
        strMessage = ReadInput("Message: ")
        strRecipient = ReadInput("Recipient: ")

        objMSN.Clear()
        objMSN.MsnAccount = strAccount
        objMSN.MsnPassword = strPassword
        objMSN.Message = strMessage
        objMSN.AddRecipient(strRecipient)

        Console.WriteLine("Sending...")
        objMSN.Send()
        ' LastError is read after Send, and its description comes from that same value.
        Console.WriteLine("Send, result: " & objMSN.LastError.ToString & _
                          " (" & objMSN.GetErrorDescription(objMSN.LastError) & ")")

        Console.WriteLine(vbCrLf & "Ready.")
        ' Waits five seconds so the result stays visible before Main returns.
        System.Threading.Thread.Sleep(5000)
    End Sub

    Private Function ReadInput(ByVal strTitle As String) As String
        Dim strInput As String = ""
        
        Console.WriteLine(strTitle)
        ' Repeats the prompt until a non-empty line is entered.
        While (strInput = "")
            Console.Write("  > ")
            strInput = Console.ReadLine
        End While
        ReadInput = strInput
    End Function

End Module
End Namespace
