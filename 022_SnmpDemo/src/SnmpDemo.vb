' Prompts for an SNMP agent host, a community and an optional MIB file, then uses one SnmpManager
' to walk the agent's objects and print each one. The walk starts at system.sysName.0 and follows
' with GetNext. Calls run in the order Initialize, optional LoadMibFile, Open, Get/GetNext, Close,
' Shutdown, and each step's outcome is read from LastError. The module-level constants object is
' shared with GetTypeString, so it must be created before any object is printed.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports ASOCKETLib

Module SnmpDemo

    ''' <summary>
    ''' Created in Main before any lookup; GetTypeString reads its type codes, so calling it earlier
    ''' would dereference Nothing.
    ''' </summary>
    Dim g_objConstants As SocketConstants
    Sub Main()
        Dim objSnmpManager As SnmpManager = New SnmpManagerClass()
        Dim objSnmpObject As SnmpObject
        Dim strCommunity As String
        Dim strAgent As String = ""
        strCommunity = ""
        Dim strMibFile As String = ""
        Dim strOID As String = ""


        Console.WriteLine("ActiveSocket " & objSnmpManager.Build & ", Module " & objSnmpManager.Module)
        Console.WriteLine("Expiration Date: " & objSnmpManager.ExpirationDate & vbCrLf)

        g_objConstants = New SocketConstants()


        strAgent = ReadInput("Enter SNMP (remote) host (leave blank to use 'localhost'):", "localhost")
        strCommunity = ReadInput("Enter community (leave blank to use 'public'):", "public")
        strMibFile = ReadInput("Enter MIB file (optional):", "")

        Console.WriteLine("Agent: " & strAgent)
        Console.WriteLine("Community: " & strCommunity)
        Console.WriteLine("MIB file: " & strMibFile)

        ' The protocol version is set before Initialize, so the session uses SNMP v2c.
        objSnmpManager.ProtocolVersion = g_objConstants.asSNMP_VERSION_V2C

        objSnmpManager.Initialize()
        Console.WriteLine("Initialize, result: " & objSnmpManager.LastError.ToString & " (" & objSnmpManager.GetErrorDescription(objSnmpManager.LastError) & ")")

        ' On a failed Initialize, the program pauses five seconds so the output stays readable,
        ' then exits without calling Open, Close or Shutdown.
        If objSnmpManager.LastError <> 0 Then
            Thread.Sleep(5000)
            Exit Sub
        End If

        ' A blank answer leaves strMibFile empty, so no MIB file is loaded.
        If strMibFile <> "" Then
            objSnmpManager.LoadMibFile(strMibFile)
        End If

        ' 161 is the standard SNMP agent port.
        objSnmpManager.Open(strAgent, strCommunity, 161)
        Console.WriteLine("Open, result: " & objSnmpManager.LastError.ToString & " (" & objSnmpManager.GetErrorDescription(objSnmpManager.LastError) & ")")

        ' Close runs only when Open succeeded, but Shutdown below runs in both cases.
        If objSnmpManager.LastError = 0 Then
            strOID = "system.sysName.0"
            objSnmpObject = objSnmpManager.Get(strOID)
            If objSnmpManager.LastError <> 0 Then
                Console.WriteLine("Get, result: " & objSnmpManager.LastError.ToString & " (" & objSnmpManager.GetErrorDescription(objSnmpManager.LastError) & ")")
            Else
                ' The object from Get is printed first. Each GetNext result is printed only if
                ' LastError is still zero at the next check, so the call that ends the walk has
                ' its object skipped and its error code left unreported.
                Do While objSnmpManager.LastError = 0
                    PrintSnmpObject(objSnmpObject)
                    objSnmpObject = objSnmpManager.GetNext()
                Loop
            End If
            objSnmpManager.Close()
            Console.WriteLine("Close, result: " & objSnmpManager.LastError.ToString & " (" & objSnmpManager.GetErrorDescription(objSnmpManager.LastError) & ")")
        End If

        objSnmpManager.Shutdown()
        Console.WriteLine("Shutdown, result: " & objSnmpManager.LastError.ToString & " (" & objSnmpManager.GetErrorDescription(objSnmpManager.LastError) & ")")
        Console.WriteLine("Ready.")

        ' Pauses five seconds before the process ends so the console output can be read.
        Thread.Sleep(5000)

    End Sub

    ''' <summary>
    ''' Returns the typed line, or strDefault when the line is empty. For example, pressing Enter at
    ''' the community prompt yields "public". VB treats a Nothing from ReadLine at end of input as
    ''' equal to "", so that case also gets the default.
    ''' </summary>
    Private Function ReadInput(ByVal strTitle As String, ByVal strDefault As String) As String

        Dim strOut As String = ""

        Console.WriteLine(strTitle)
        Console.Write("  > ")

        strOut = Console.ReadLine()

        If strOut = "" Then
            strOut = strDefault
        End If

        ReadInput = strOut

    End Function

    Private Sub PrintSnmpObject(ByVal objSnmpObject As SnmpObject)

        Console.WriteLine("OID : " & objSnmpObject.OID)
        Console.WriteLine("   Name : " & objSnmpObject.OIDName)
        Console.WriteLine("   Value : " & objSnmpObject.Value)
        Console.WriteLine("   Type  : " & GetTypeString(objSnmpObject.Type))

    End Sub

    ''' <summary>
    ''' The cases are compared in order against the shared constants, and the first equal code
    ''' supplies the name. A code matching none of them yields "UNKNOWN".
    ''' </summary>
    Private Function GetTypeString(ByVal numType As Integer) As String

        Dim strType As String = ""

        Select Case numType
            Case g_objConstants.asSNMP_TYPE_INTEGER32
                GetTypeString = "asSNMP_TYPE_INTEGER32"
            Case g_objConstants.asSNMP_TYPE_BITS
                GetTypeString = "asSNMP_TYPE_BITS"
            Case g_objConstants.asSNMP_TYPE_OCTETSTRING
                GetTypeString = "asSNMP_TYPE_OCTETSTRING"
            Case g_objConstants.asSNMP_TYPE_NULL
                GetTypeString = "asSNMP_TYPE_NULL"
            Case g_objConstants.asSNMP_TYPE_OBJECTIDENTIFIER
                GetTypeString = "asSNMP_TYPE_OBJECTIDENTIFIER"
            Case g_objConstants.asSNMP_TYPE_SEQUENCE
                GetTypeString = "asSNMP_TYPE_SEQUENCE"
            Case g_objConstants.asSNMP_TYPE_IPADDRESS
                GetTypeString = "asSNMP_TYPE_IPADDRESS"
            Case g_objConstants.asSNMP_TYPE_COUNTER32
                GetTypeString = "asSNMP_TYPE_COUNTER32"
            Case g_objConstants.asSNMP_TYPE_GAUGE32
                GetTypeString = "asSNMP_TYPE_GAUGE32"
            Case g_objConstants.asSNMP_TYPE_TIMETICKS
                GetTypeString = "asSNMP_TYPE_TIMETICKS"
            Case g_objConstants.asSNMP_TYPE_OPAQUE
                GetTypeString = "asSNMP_TYPE_OPAQUE"
            Case g_objConstants.asSNMP_TYPE_COUNTER64
                GetTypeString = "asSNMP_TYPE_COUNTER64"
            Case g_objConstants.asSNMP_TYPE_UNSIGNED32
                GetTypeString = "asSNMP_TYPE_UNSIGNED32"
            Case Else
                GetTypeString = "UNKNOWN"
        End Select

    End Function

End Module
