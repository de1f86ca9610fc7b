' Runs the country lookup demo for a public address, expecting three country fields, and for
' loopback, expecting result 1011 and no country line.
Imports Xunit

Public Class IPtoCountryDemoTests

    <Fact>
    Public Sub FindsTheCountryOfAnAddress()
        Dim output = Run("010_IPtoCountryDemo", "IPtoCountryDemo", "8.8.8.8")
        Assert.Contains("Query, result: 0 (Success)", output)
        Assert.Contains("8.8.8.8:" & vbLf & "  Country:United States" & vbLf & "  CountryCode:US" & vbLf & "  CountryCodeEx:USA", output)
    End Sub

    <Fact>
    Public Sub AddressWithNoCountryPrintsNone()
        Dim output = Run("010_IPtoCountryDemo", "IPtoCountryDemo", "127.0.0.1")
        Assert.Contains("Query, result: 1011 (Not found)", output)
        Assert.DoesNotContain("Country:", output)
    End Sub

End Class
