' Runs the HTTP console demo: a good URL prints headers and body, while a missing page or an empty
' URL prints no header at all.
Imports Xunit

Public Class HttpDemoTests

    <Fact>
    Public Sub PrintsHeadersAndBody()
        Dim output = Run("006_HttpDemo", "HttpDemo", "127.0.0.1/activsocket/demopage/")
        Assert.Contains("Connect, result: 0 (Success)", output)
        Assert.Contains("Header(Server): SimpleHTTP", output)
        Assert.Contains("Header(Content-Type): text/html", output)
        Assert.Contains("Demo page of the test web server", output)
        Assert.Contains("Disconnect, result: 0 (Success)", output)
    End Sub

    <Fact>
    Public Sub MissingPageOrHostReadsNothing()
        Dim output = Run("006_HttpDemo", "HttpDemo", "http://127.0.0.1/no/such/page")
        Assert.Contains("Connect, result: 1014", output)
        Assert.DoesNotContain("Header(", output)
        output = Run("006_HttpDemo", "HttpDemo", "")
        ' An empty line leaves the program at a URL ending in /products, whose connect must fail
        ' with a nonzero code.
        Assert.Matches("URL: \S+/products", output)
        Assert.Matches("Connect, result: [1-9]", output)
        Assert.DoesNotContain("Header(", output)
    End Sub

End Class
