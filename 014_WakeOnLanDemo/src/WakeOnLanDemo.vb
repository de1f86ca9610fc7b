' Reads a MAC address from the console, clears the WOL object, passes the address to its WakeUp,
' and then prints LastError with its description.
Imports System.Threading
Imports ASOCKETLib

Friend Module WakeOnLanDemo

	Sub Main()

		Dim strMac As String = ""
		Dim objWOL As New WOL

		Console.WriteLine("ActiveSocket " & objWOL.Build & ", Module " & objWOL.Module)
		Console.WriteLine("Expiration Date: " & objWOL.ExpirationDate & vbCrLf)

		strMac = ReadInput("Enter the MAC address of the machine to power-up:")

		Call objWOL.Clear()
		Call objWOL.WakeUp(strMac)

		Console.WriteLine("WakeUp, result: " & objWOL.LastError.ToString & " (" & objWOL.GetErrorDescription(objWOL.LastError) & ")")
		Console.WriteLine("Ready.")

		' Pauses five seconds so the output stays readable before exit.
		Thread.Sleep(5000)

	End Sub

	Private Function ReadInput(strTitle) As String
		Dim strText As String = ""

		Console.WriteLine(strTitle)

		' Repeats the prompt until a non-empty line is entered.
		While (strText = "")
			Console.Write("  > ")
			strText = Console.ReadLine()
		End While

		ReadInput = strText

	End Function

End Module
