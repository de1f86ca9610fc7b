' Runs the DNS console demo against the local test server and checks the text it prints for a
' domain's records, for a CNAME, for a reverse lookup and for an unknown name.
Imports Xunit

Public Class DnsDemoTests

    <Fact>
    Public Sub ListsEveryRecordOfTheAnswer()
        Dim output = Run("013_DnsDemo", "DnsDemo", "127.0.0.1", "dnstest.example")
        Assert.Contains("Lookup, result: 0 (Success)", output)
        Assert.Contains("Server is an authority for this domain", output)
        ' Multi-field records are matched as blocks joined by CRLF and tab, which ties each field
        ' to the record line it follows; single fields are matched alone.
        For Each expected In {"Type: SOA", "Name Server: ns1.dnstest.example", "MailBox: hostmaster.dnstest.example",
                              "Serial: 2026121501", "Refresh: 1200", "Retry Interval: 180", "Expiration Limit: 1209600",
                              "Minimum TTL: 300", "Type: NS" & vbCrLf & vbTab & "Name: dnstest.example" & vbCrLf & vbTab & "NameServer: ns1.dnstest.example",
                              "Type: MX", "Preference: 10", "MailExchange: mail.dnstest.example",
                              "Type: A" & vbCrLf & vbTab & "Name: dnstest.example" & vbCrLf & vbTab & "Address: 127.0.0.10",
                              "Type: AAAA" & vbCrLf & vbTab & "Name: dnstest.example" & vbCrLf & vbTab & "Address: 2001:db8::10"}
            Assert.Contains(expected, output)
        Next
        Assert.Contains("Type: CNAME" & vbCrLf & vbTab & "Name: web.dnstest.example" & vbCrLf & vbTab & "Alias: dnstest.example",
                        Run("013_DnsDemo", "DnsDemo", "127.0.0.1", "web.dnstest.example"))
        Assert.Contains("Type: PTR" & vbCrLf & vbTab & "Name: 10.0.0.127.in-addr.arpa" & vbCrLf & vbTab & "Address: dnstest.example",
                        Run("013_DnsDemo", "DnsDemo", "127.0.0.1", "127.0.0.10"))
    End Sub

    <Fact>
    Public Sub UnknownNameListsNothing()
        Dim output = Run("013_DnsDemo", "DnsDemo", "127.0.0.1", "nothere.dnstest.example")
        Assert.Contains("Lookup, result: 1002 (Host not found)", output)
        ' A failed lookup must print neither the authority line nor any record.
        Assert.DoesNotContain("authority", output)
        Assert.DoesNotContain("Type:", output)
    End Sub

End Class
