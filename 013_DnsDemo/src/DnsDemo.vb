' Console program that asks for a DNS server and a name, runs a lookup for any record type through
' the socket library's DnsServer object, and prints the records it gets back. The program reports
' the lookup's error code and whether the server is authoritative, then walks the result with a
' record cursor and formats A, AAAA, CNAME, NS, MX, PTR and SOA records into one text block. The
' object's LastError value is the shared signal: it gates the authority check, the record walk and
' the end of that walk. Server must be set before Lookup, and GetFirstRecord must come before
' GetNextRecord.
Imports ASOCKETLib

Module DnsDemo

    Sub Main()
        Dim cSocket As IDnsServer
        Dim cSocketConstants As ISocketConstants
        Dim oDnsRecord As DnsRecord
        Dim strDnsServer As String = ""
        Dim strLookup As String = ""
        Dim strResponse As String = ""

        ' The DnsServer object holds the server setting, the lookup result and the record cursor,
        ' while SocketConstants only supplies the record-type codes compared below.
        cSocket = New DnsServer
        cSocketConstants = New SocketConstants

        Console.WriteLine("ActiveSocket " & cSocket.Build & _
                          ", Module " & cSocket.Module)
        Console.WriteLine("Expiration Date: " & cSocket.ExpirationDate & _
                          ControlChars.CrLf)

        'Get DnsServer and Domain/Host to look up
        strDnsServer = ReadInput("Enter DNS server: ")
        ' ReadInput keeps prompting until it reads a non-empty line, so neither the server nor the
        ' name passed on is an empty string.
        strLookup = ReadInput("Enter domain or host: ")

        'Specify the DNS Server to use
        cSocket.Server = strDnsServer
        'Initiate the Lookup 
        cSocket.Lookup(strLookup, cSocketConstants.asDNS_TYPE_ANY)
        'Check for errors
        Console.WriteLine("Lookup, result: " & cSocket.LastError.ToString & _
                          " (" & cSocket.GetErrorDescription(cSocket.LastError) & ")")
        ' A LastError of zero means the lookup succeeded; IsAuthoritative is treated as a flag
        ' where any nonzero value counts as true.
        If cSocket.LastError = 0 Then
            If cSocket.IsAuthoritative <> 0 Then
                Console.WriteLine("Server is an authority for this domain")
            Else
                Console.WriteLine("Server is not an authority for this domain")
            End If
        End If

        Console.WriteLine("")
        'Retreive the records returned from the lookup
        If cSocket.LastError = 0 Then
            ' The cursor reuses LastError as its end marker: once no record remains, LastError
            ' becomes nonzero and the loop exits.
            oDnsRecord = cSocket.GetFirstRecord
            Do While cSocket.LastError = 0
                ' Each record is tested against every listed type, and a record whose type is not
                ' listed adds nothing, so it is skipped without a message.
                If oDnsRecord.Type = cSocketConstants.asDNS_TYPE_A Then
                    strResponse &= ControlChars.CrLf & "Type: A"
                    strResponse &= ControlChars.CrLf & vbTab & "Name: " & oDnsRecord.Name
                    strResponse &= ControlChars.CrLf & vbTab & "Address: " & oDnsRecord.Address
                End If
                If oDnsRecord.Type = cSocketConstants.asDNS_TYPE_AAAA Then
                    strResponse &= ControlChars.CrLf & "Type: AAAA"
                    strResponse &= ControlChars.CrLf & vbTab & "Name: " & oDnsRecord.Name
                    strResponse &= ControlChars.CrLf & vbTab & "Address: " & oDnsRecord.Address
                End If
                ' For CNAME the canonical target is read from the Address property and labelled
                ' Alias.
                If oDnsRecord.Type = cSocketConstants.asDNS_TYPE_CNAME Then
                    strResponse &= ControlChars.CrLf & "Type: CNAME"
                    strResponse &= ControlChars.CrLf & vbTab & "Name: " & oDnsRecord.Name
                    strResponse &= ControlChars.CrLf & vbTab & "Alias: " & oDnsRecord.Address
                End If
                If oDnsRecord.Type = cSocketConstants.asDNS_TYPE_NS Then
                    strResponse &= ControlChars.CrLf & "Type: NS"
                    strResponse &= ControlChars.CrLf & vbTab & "Name: " & oDnsRecord.Name
                    strResponse &= ControlChars.CrLf & vbTab & "NameServer: " & oDnsRecord.NameServer
                End If
                If oDnsRecord.Type = cSocketConstants.asDNS_TYPE_MX Then
                    strResponse &= ControlChars.CrLf & "Type: MX"
                    strResponse &= ControlChars.CrLf & vbTab & "Name: " & oDnsRecord.Name
                    strResponse &= ControlChars.CrLf & vbTab & "Preference: " & oDnsRecord.Preference
                    strResponse &= ControlChars.CrLf & vbTab & "MailExchange: " & oDnsRecord.MailExchange
                End If
                If oDnsRecord.Type = cSocketConstants.asDNS_TYPE_PTR Then
                    strResponse &= ControlChars.CrLf & "Type: PTR"
                    strResponse &= ControlChars.CrLf & vbTab & "Name: " & oDnsRecord.Name
                    strResponse &= ControlChars.CrLf & vbTab & "Address: " & oDnsRecord.Address
                End If
                ' SOA is the only type that prints the zone's timing fields, each shown as the raw
                ' value the record object returns.
                If oDnsRecord.Type = cSocketConstants.asDNS_TYPE_SOA Then
                    strResponse &= ControlChars.CrLf & "Type: SOA"
                    strResponse &= ControlChars.CrLf & vbTab & "Name: " & oDnsRecord.Name
                    strResponse &= ControlChars.CrLf & vbTab & "Name Server: " & oDnsRecord.NameServer
                    strResponse &= ControlChars.CrLf & vbTab & "MailBox: " & oDnsRecord.MailBox
                    strResponse &= ControlChars.CrLf & vbTab & "Serial: " & oDnsRecord.SerialNumber
                    strResponse &= ControlChars.CrLf & vbTab & "Refresh: " & oDnsRecord.RefreshInterval
                    strResponse &= ControlChars.CrLf & vbTab & "Retry Interval: " & oDnsRecord.RetryInterval
                    strResponse &= ControlChars.CrLf & vbTab & "Expiration Limit: " & oDnsRecord.ExpirationLimit
                    strResponse &= ControlChars.CrLf & vbTab & "Minimum TTL: " & oDnsRecord.MinimumTTL
                End If

                ' Advancing must remain the last step of the body, because without it LastError
                ' never changes and the same record is appended forever.
                oDnsRecord = cSocket.GetNextRecord
            Loop
        End If

        'Display the recodes retreived by the lookup
        Console.WriteLine(strResponse)

        Console.WriteLine("Ready.")
        ' Waits 5000 milliseconds so the output stays visible before the program exits.
        System.Threading.Thread.Sleep(5000)

    End Sub

    Private Function ReadInput(ByRef strTitle As String) As String
        Dim strInput As String = ""

        Console.WriteLine(strTitle)
        ' An empty line just shows the prompt marker again, so the caller only ever receives
        ' non-empty text.
        Do While strInput = ""
            Console.Write("  > ") 'show user we are waiting for something
            strInput = Console.ReadLine
        Loop

        Return strInput
    End Function

End Module
