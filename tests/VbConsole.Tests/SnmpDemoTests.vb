' Tests the SNMP demo's get and walk against the local agent, then drives SnmpManagerClass
' directly for the version 1 end-of-walk and missing-name errors, and checks the Ber helpers
' against fixed encodings.
Imports System.Text.RegularExpressions
Imports ASOCKETLib
Imports Xunit

Public Class SnmpDemoTests

    <Fact>
    Public Sub GetsSysNameAndWalksToTheEndOfTheView()
        Dim output = Run("022_SnmpDemo", "SnmpDemo", "", "", "")
        Assert.Contains("Open, result: 0 (Success)", output)
        Assert.Contains("OID : 1.3.6.1.2.1.1.5.0" & vbLf & "   Name : sysName.0" & vbLf & "   Value : " & Net.Dns.GetHostName() & vbLf &
                        "   Type  : asSNMP_TYPE_OCTETSTRING", output)
        Assert.Contains("Type  : asSNMP_TYPE_OBJECTIDENTIFIER", output)
        Assert.Contains("Type  : asSNMP_TYPE_TIMETICKS", output)
        ' the agent's view ends with the system group's last column
        Assert.Matches("Name : sysORUpTime\.\d+\n   Value : \d+\n   Type  : asSNMP_TYPE_TIMETICKS\nClose, result: 0", output)
        Assert.Contains("Shutdown, result: 0 (Success)", output)
    End Sub

    <Fact>
    Public Sub WrongCommunityGetsNoAnswerButCloses()
        ' A wrong community gets no reply, so Get times out, yet Close must still succeed.
        Dim output = Run("022_SnmpDemo", "SnmpDemo", "127.0.0.1", "private", "")
        Assert.Contains("Get, result: 1005 (Operation timed out)", output)
        Assert.DoesNotContain("OID :", output)
        Assert.Contains("Close, result: 0 (Success)", output)
    End Sub

    <Fact>
    Public Sub NoSuchNameEndsAVersion1Walk()
        Dim constants As New SocketConstants
        Dim manager As New SnmpManagerClass
        manager.ProtocolVersion = constants.asSNMP_VERSION_V1
        manager.Initialize()
        manager.Open("127.0.0.1", "public", 161)
        Dim count = 0
        Dim item = manager.Get("system.sysName.0")
        ' Each pass counts one item; the walk stops at the first nonzero LastError, which must be
        ' NoMoreItems, after 5 to 100 items.
        Do While manager.LastError = 0
            count += 1
            item = manager.GetNext()
        Loop
        Assert.Equal(Errors.NoMoreItems, manager.LastError)
        Assert.InRange(count, 5, 100)
        manager.Get("sysName.7")
        Assert.Equal(Errors.NoMoreItems, manager.LastError)
        manager.Get("no.such.name")
        Assert.Equal(Errors.NotFound, manager.LastError)
        manager.Shutdown()
    End Sub

    <Fact>
    Public Sub BerEncodesLengthsIntegersAndOids()
        Dim long200 = Ber.Tlv(4, New Byte(199) {})
        ' Lengths over 127 use the long form: 200 fits one byte, giving 81 then 200; 300 needs
        ' two, giving 82 then 1 and 44, since 1*256+44=300.
        Assert.Equal(New Byte() {4, &H81, 200}, long200.Take(3).ToArray())
        Dim long300 = Ber.Tlv(4, New Byte(299) {})
        Assert.Equal(New Byte() {4, &H82, 1, 44}, long300.Take(4).ToArray())
        Dim pos = 0
        Assert.Equal(300, Ber.Read(long300, pos).Content.Length)
        Assert.Equal(304, pos)
        ' Integers are minimal two's complement: 128 needs a leading 0 to stay positive, and -129
        ' becomes FF 7F.
        For Each pair In {({-1L}, New Byte() {&HFF}), ({-129L}, New Byte() {&HFF, &H7F}), ({127L}, New Byte() {&H7F}),
                          ({128L}, New Byte() {0, &H80}), ({-2147483648L}, New Byte() {&H80, 0, 0, 0})}
            Assert.Equal(pair.Item2, Ber.Integer(pair.Item1(0)))
            Assert.Equal(pair.Item1(0), Ber.DecodeInteger(pair.Item2))
        Next
        Assert.Equal(New Byte() {0, &H80, 0, 0, 0}, Ber.Unsigned(&H80000000UL))
        Dim oid = {1, 3, 6, 1, 4, 1, 2021, 4, 5, 268435455}
        Dim encoded = Ber.Oid(oid)
        ' The first two arcs fold into 40*1+3=43 (2B); larger arcs use seven bits per byte with
        ' the high bit set on all but the last, so 2021=15*128+101 gives 8F 65.
        Assert.Equal(New Byte() {&H2B, 6, 1, 4, 1, &H8F, &H65, 4, 5, &HFF, &HFF, &HFF, &H7F}, encoded)
        Assert.Equal(oid, Ber.DecodeOid(encoded))
    End Sub

End Class
