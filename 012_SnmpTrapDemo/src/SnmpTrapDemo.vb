' Prompts for a host, community and optional MIB file, then sends one SNMP v2c trap with two
' variable bindings to port 162 and prints the library's status after each step. ReadInput turns
' blank answers into defaults for Main. Main configures and initializes the manager, loads the MIB
' file if one was given, builds the trap, sends it and shuts the manager down. Each step's outcome
' is read from LastError right after the call.
Option Explicit On 

Imports ASOCKETLib

Module SnmpTrapDemo

    ''' <summary>
    ''' Returns the typed line, or strDefault when the line is empty, so a blank answer at the host
    ''' prompt gives "localhost". At end of input ReadLine gives Nothing, which VB also treats as
    ''' equal to "", so the default is used then too.
    ''' </summary>
    Private Function ReadInput(ByVal strTitle As String, ByVal strDefault As String) As String
        Dim strReturn As String = ""

        Console.WriteLine(strTitle)
        Console.Write("  > ")

        strReturn = Console.ReadLine()

        If strReturn = "" Then
            strReturn = strDefault
        End If

        ReadInput = strReturn

    End Function

    Public Sub Main()

        Dim SnmpTrapManager As New SnmpTrapManager
        Dim SnmpTrap As New SnmpTrap
        Dim SocketConstants As New ASOCKETLib.SocketConstants
        Dim SnmpObject As New ASOCKETLib.SnmpObject

        Dim strHost As String = ""
        Dim strCommunity As String = ""
        Dim strMibFile As String = ""

        Console.WriteLine("ActiveSocket " & SnmpTrapManager.Build & ", Module " & SnmpTrapManager.Module)
        Console.WriteLine("Expiration Date: " & SnmpTrapManager.ExpirationDate & vbCrLf)

        strHost = ReadInput("Enter SNMP (remote) host (leave blank to use 'localhost'):", "localhost")
        strCommunity = ReadInput("Enter community (leave blank to use 'public'):", "public")
        strMibFile = ReadInput("Enter MIB file (optional):", "")

        Console.WriteLine("Agent: " & strHost)
        Console.WriteLine("Community: " & strCommunity)
        Console.WriteLine("MIB file: " & strMibFile)

        SnmpTrapManager.ProtocolVersion = SocketConstants.asSNMP_VERSION_V2C

        SnmpTrapManager.Initialize()
        Console.WriteLine("Initialize, result: " & SnmpTrapManager.LastError.ToString & " (" & SnmpTrapManager.GetErrorDescription(SnmpTrapManager.LastError) & ")")

        ' A nonzero LastError means Initialize failed, so the program waits five seconds and exits
        ' without sending.
        If SnmpTrapManager.LastError <> 0 Then
            Threading.Thread.Sleep(5000)
            Exit Sub
        End If

        ' Loaded only when a name was typed, because this prompt's default is empty.
        If strMibFile <> "" Then
            SnmpTrapManager.LoadMibFile(strMibFile)
        End If

        SnmpTrap.Clear()
        SnmpTrap.Host = strHost
        SnmpTrap.Community = strCommunity
        SnmpTrap.Port = 162 ' default: 162 (Trap)

        ' One SnmpObject is cleared and refilled for each binding before it is passed to
        ' AddObject.
        SnmpObject.Clear()
        SnmpObject.OID = ".1.3.6.1.2.1.1.5.0"
        SnmpObject.Type = SocketConstants.asSNMP_TYPE_IPADDRESS
        SnmpObject.Value = "10.0.0.1"
        SnmpTrap.AddObject(SnmpObject)

        SnmpObject.Clear()
        SnmpObject.OID = ".1.3.6.1.2.1.1.5.1"
        SnmpObject.Type = SocketConstants.asSNMP_TYPE_OCTETSTRING
        SnmpObject.Value = "One two three"
        SnmpTrap.AddObject(SnmpObject)

        ' Send's result is printed but not checked, so Shutdown runs whether or not the send
        ' succeeded.
        SnmpTrapManager.Send(SnmpTrap)
        Console.WriteLine("Send, result: " & SnmpTrapManager.LastError.ToString & " (" & SnmpTrapManager.GetErrorDescription(SnmpTrapManager.LastError) & ")")

        SnmpTrapManager.Shutdown()
        Console.WriteLine("Shutdown, result: " & SnmpTrapManager.LastError.ToString & " (" & SnmpTrapManager.GetErrorDescription(SnmpTrapManager.LastError) & ")")

        Console.WriteLine("Ready.")
        Threading.Thread.Sleep(5000)

    End Sub

End Module
