' Loads SNMP object definitions from an ASN.1 MIB file through the ASOCKETLib MIB browser, then
' prints every object reached from iso.org.dod.internet onward. Main asks for the file path, calls
' LoadMibFile and checks the browser's LastError before walking the tree. ShowMIBTree uses the
' same browser instance, so its Get and GetNext calls rely on the MIB data and position the
' browser keeps internally. The Access and Status codes are compared against the SocketConstants
' object to produce readable labels.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports ASOCKETLib

Module SnmpMib

    Sub Main()

        Dim objConstants As ASOCKETLib.SocketConstants
        Dim objSnmpMIB As ASOCKETLib.SnmpMibBrowser
        Dim strMIBFile As String = ""

        objConstants = New ASOCKETLib.SocketConstantsClass
        objSnmpMIB = New ASOCKETLib.SnmpMibBrowserClass

        System.Console.WriteLine("ActiveSocket " & objSnmpMIB.Build & ", Module " & objSnmpMIB.Module)
        System.Console.WriteLine("Expiration Date: " & objSnmpMIB.ExpirationDate & vbCrLf)

        ' Load the OIDs from an ASN.1 mib file
        strMIBFile = ReadInput("Enter MIB file (leave blank for a Windows System MIB file)", "c:\windows\system32\mib_ii.mib")
        System.Console.WriteLine("MIB File: " & strMIBFile)
        ' LoadMibFile's outcome is read only through LastError. The tree is walked only when that
        ' value is 0.
        objSnmpMIB.LoadMibFile(strMIBFile)
        System.Console.WriteLine("LoadMibFile, result: " & objSnmpMIB.LastError.ToString() & " (" & objSnmpMIB.GetErrorDescription(objSnmpMIB.LastError) & ")")

        If (objSnmpMIB.LastError = 0) Then
            ShowMIBTree(objSnmpMIB, objConstants)
        End If

        System.Console.WriteLine("Ready.")
        ' Keeps the console output visible for five seconds before the process exits.
        Thread.Sleep(5000)

    End Sub

    Private Sub ShowMIBTree(ByVal objSnmpMIB As ASOCKETLib.SnmpMibBrowser, ByVal objConstants As ASOCKETLib.SocketConstants)

        Dim objSnmp As ASOCKETLib.SnmpObject
        Dim strDescr As String
        Dim lngLen As Integer

        Dim strAccess As String
        Dim strStatus As String

        ' Get sets the starting position for the walk. The loop ends only when a Get or GetNext
        ' call leaves LastError nonzero, so objSnmp is used only while that value is 0.
        objSnmp = objSnmpMIB.Get("iso.org.dod.internet")
        While (objSnmpMIB.LastError = 0)

            ' CRLF is replaced before a bare LF, so each Windows line break becomes one marker
            ' instead of leaving a stray CR behind.
            strDescr = objSnmp.Description.ToString.Replace(vbCrLf, " [nl] ").Replace(vbLf, " [nl] ")
            lngLen = strDescr.Length()
            ' A 55-character description becomes its first 40 characters plus "...", which is 43
            ' characters. Descriptions of 40 characters or fewer print whole.
            If (lngLen > 40) Then
                strDescr = strDescr.Substring(0, 40)
                strDescr &= "..."
            End If
            ' Any access code that matches none of these constants prints as "n/a".
            If (objSnmp.Access = objConstants.asMIB_ACCESS_NOACCESS) Then
                strAccess = "NOACCESS"
            ElseIf (objSnmp.Access = objConstants.asMIB_ACCESS_NOTIFY) Then
                strAccess = "NOTIFY"
            ElseIf (objSnmp.Access = objConstants.asMIB_ACCESS_READONLY) Then
                strAccess = "READONLY"
            ElseIf (objSnmp.Access = objConstants.asMIB_ACCESS_WRITEONLY) Then
                strAccess = "WRITEONLY"
            ElseIf (objSnmp.Access = objConstants.asMIB_ACCESS_READWRITE) Then
                strAccess = "READWRITE"
            ElseIf (objSnmp.Access = objConstants.asMIB_ACCESS_READCREATE) Then
                strAccess = "READCREATE"
            Else
                strAccess = "n/a"
            End If

            ' Status follows the same pattern, and any unmatched code prints as "n/a".
            If (objSnmp.Status = objConstants.asMIB_STATUS_CURRENT) Then
                strStatus = "CURRENT"
            ElseIf (objSnmp.Status = objConstants.asMIB_STATUS_DEPRECATED) Then
                strStatus = "DEPRECATED"
            ElseIf (objSnmp.Status = objConstants.asMIB_STATUS_OBSOLETE) Then
                strStatus = "OBSOLETE"
            ElseIf (objSnmp.Status = objConstants.asMIB_STATUS_MANDATORY) Then
                strStatus = "MANDATORY"
            Else
                strStatus = "n/a"
            End If

            System.Console.WriteLine("OID: " & objSnmp.OID.ToString)
            System.Console.WriteLine("  Name: " & objSnmp.OIDName.ToString)
            System.Console.WriteLine("  Description: " & strDescr)
            System.Console.WriteLine("  Syntax: " & objSnmp.Syntax.ToString())
            System.Console.WriteLine("  Access: " & strAccess)
            System.Console.WriteLine("  Status: " & strStatus)

            ' GetNext takes no argument and continues from the browser's current position, which
            ' the previous Get or GetNext call set.
            objSnmp = objSnmpMIB.GetNext

        End While
    End Sub

    Private Function ReadInput(ByVal strTitle As String, ByVal strDefault As String) As String

        Dim strInput As String = ""

        System.Console.WriteLine(strTitle)
        System.Console.Write("  > ")
        strInput = System.Console.ReadLine()
        ' ReadLine returns Nothing at end of input. VB string equality treats Nothing as equal to
        ' "", so that case also falls back to the default.
        If (strInput = "") Then
            strInput = strDefault
        End If

        Return strInput

    End Function

End Module
