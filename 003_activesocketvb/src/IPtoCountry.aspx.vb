' Looks up country details for a host name through an IPtoCountry component kept in a page field.
' On first load the page shows the component's build and module, fills in a default host and
' blanks every output. Each query click resets the component, sets Host, runs Query, and fills the
' country fields only when LastError is 0.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class iptocountry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET builds a new page object for each request, so this component is new on every load
    ''' and postback.
    ''' </summary>
    Private objIPtoCountry As ASOCKETLib.IPtoCountry = New ASOCKETLib.IPtoCountryClass


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " & objIPtoCountry.Build & "; Module: " & objIPtoCountry.Module
            ctlHost.Text = "forum.host.example"
            ctlResult.Text = ""
            ctlCountryCode.Text = ""
            ctlCountryCodeEx.Text = ""
            ctlCountryName.Text = ""
        End If
    End Sub


	Protected Sub ctlQuery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctlQuery.Click
        ctlCountryCode.Text = ""
        ctlCountryCodeEx.Text = ""
        ctlCountryName.Text = ""

        objIPtoCountry.Clear()

        objIPtoCountry.Host = ctlHost.Text
        objIPtoCountry.Query()

        ' When LastError is not 0 the country fields keep the blanks set above.
        If objIPtoCountry.LastError = 0 Then
            ctlCountryCode.Text = objIPtoCountry.CountryCode
            ctlCountryCodeEx.Text = objIPtoCountry.CountryCodeEx
            ctlCountryName.Text = objIPtoCountry.CountryName
        End If
        ' This line runs on success as well as on failure.
        ctlResult.Text = objIPtoCountry.LastError & ": " & objIPtoCountry.GetErrorDescription(objIPtoCountry.LastError)
	End Sub
End Class
