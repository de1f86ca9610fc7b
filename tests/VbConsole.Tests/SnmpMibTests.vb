' Runs the MIB viewer demo on a real MIB file and on two bad inputs.
Imports Xunit

Public Class SnmpMibTests

    <Fact>
    Public Sub WalksTheObjectsOfTheMibFile()
        Dim output = Run("017_SnmpMib", "SnmpMib", "/usr/share/snmp/mibs/UCD-SNMP-MIB.txt")
        Assert.Contains("LoadMibFile, result: 0 (Success)", output)
        Assert.StartsWith("OID: 1.3.6.1" & vbLf & "  Name: internet" & vbLf, output.Substring(output.IndexOf("OID:")))
        Assert.Contains("OID: 1.3.6.1.4.1.2021.4.5" & vbLf & "  Name: memTotalReal" & vbLf &
                        "  Description: The total amount of real/physical memory..." & vbLf &
                        "  Syntax: Integer32" & vbLf & "  Access: READONLY" & vbLf & "  Status: CURRENT", output)
        Assert.Contains("OID: 1.3.6.1.4.1.2021.4.2" & vbLf & "  Name: memErrorName", output)
        Assert.Contains("Access: NOACCESS", output)
        Assert.Contains("Ready.", output)
    End Sub

    <Fact>
    Public Sub MissingOrUnreadableFileShowsNothing()
        Dim output = Run("017_SnmpMib", "SnmpMib", "/no/such.mib")
        Assert.Contains("LoadMibFile, result: 1009", output)
        Assert.DoesNotContain("OID:", output)
        ' A file that exists but is not a MIB must fail with 1017 rather than the 1009 of a
        ' missing path.
        output = Run("017_SnmpMib", "SnmpMib", "/etc/hostname")
        Assert.Contains("LoadMibFile, result: 1017", output)
        Assert.DoesNotContain("OID:", output)
    End Sub

End Class
