''' <summary>
''' Web page that queries a user-chosen DNS server for every record type of a host through an
''' ASOCKETLib DnsServer object. It lists each returned record as text and shows the lookup's result
''' code with its description. The page constructor creates the DNS and constants objects. Page_Load
''' fills default inputs only on the first request. The button handler sets the server, runs the
''' lookup, then walks the records with GetFirstRecord/GetNextRecord. It passes each record to
''' GetDnsRecordInfo, which builds a labelled text block per record type.
''' </summary>
Public Class dns
    Inherits System.Web.UI.Page

    Protected WithEvents Form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlQueryResults As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlDnsServer As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlHost As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlLookup As Global.System.Web.UI.WebControls.Button
    Protected WithEvents HyperLink1 As Global.System.Web.UI.WebControls.HyperLink
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Keeps the server setting and the last query's records between Lookup and the
    ''' GetFirstRecord/GetNextRecord calls in ctlLookup_Click.
    ''' </summary>
    Dim objDnsServer As ASOCKETLib.DnsServer
    ''' <summary>
    ''' Supplies the record type codes used both for the query and for the Select Case in
    ''' GetDnsRecordInfo.
    ''' </summary>
    Dim objConstants As ASOCKETLib.SocketConstants

    Sub New()

        objDnsServer = New ASOCKETLib.DnsServerClass
        objConstants = New ASOCKETLib.SocketConstantsClass

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Defaults are set only on the first view, so values typed before a postback are kept.
        If (Not IsPostBack) Then
            ctlInfo.Text = "Build: " & objDnsServer.Build & "; Module: " & objDnsServer.Module
            ctlDnsServer.Text = "ns1.nameserver.example"
            ctlHost.Text = "lookup-host.example"
            ctlResult.Text = ""
            ctlQueryResults.Text = ""
        End If

    End Sub

    Protected Sub ctlLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlLookup.Click

        Dim lngLastError As Integer
        Dim objDnsRecord As ASOCKETLib.DnsRecord


        ' Emptied before the lookup so a failed query does not leave the previous results on
        ' screen.
        ctlQueryResults.Text = ""

        objDnsServer.Clear()
        objDnsServer.Server = ctlDnsServer.Text

        ' Querying with the ANY type can return records of mixed types, which is why
        ' GetDnsRecordInfo branches on each record's Type.
        objDnsServer.Lookup(ctlHost.Text, objConstants.asDNS_TYPE_ANY)

        ' Saved once so that ctlResult reports the lookup's own error, not the nonzero code that
        ' later ends the record loop.
        lngLastError = objDnsServer.LastError
        If (lngLastError = 0) Then

            objDnsRecord = objDnsServer.GetFirstRecord

            ' The loop stops at the first fetch that sets LastError nonzero, such as the call
            ' after the last record. A record is appended only if the call that returned it
            ' succeeded.
            While (objDnsServer.LastError = 0)
                ctlQueryResults.Text = ctlQueryResults.Text & GetDnsRecordInfo(objDnsRecord)
                objDnsRecord = objDnsServer.GetNextRecord

            End While

        End If

        ' On success this shows "0: " followed by the component's description for code 0.
        ctlResult.Text = lngLastError & ": " & objDnsServer.GetErrorDescription(lngLastError)

    End Sub

    ''' <summary>
    ''' The parameter is untyped, so it is an Object and its properties are late-bound. A record
    ''' type not matched below yields only the TTL line and a blank line.
    ''' </summary>
    Function GetDnsRecordInfo(objDnsRecord)

        Dim lngType As Integer
        Dim strText As String = ""

        lngType = objDnsRecord.Type

        Select Case lngType

            Case objConstants.asDNS_TYPE_A
                strText = strText & "Type             : A" & vbCrLf
                strText = strText & "Name             : " & objDnsRecord.Name & vbCrLf
                strText = strText & "IPv4 Address     : " & objDnsRecord.Address & vbCrLf

            Case objConstants.asDNS_TYPE_AAAA
                strText = strText & "Type             : AAAA" & vbCrLf
                strText = strText & "Name             : " & objDnsRecord.Name & vbCrLf
                strText = strText & "IPv6 Address     : " & objDnsRecord.Address & vbCrLf

            Case objConstants.asDNS_TYPE_CNAME
                strText = strText & "Type             : CNAME" & vbCrLf
                strText = strText & "Name             : " & objDnsRecord.Name & vbCrLf
                ' The CNAME alias is read from the record's Address property, as are the PTR host
                ' and the A/AAAA addresses.
                strText = strText & "Alias            : " & objDnsRecord.Address & vbCrLf

            Case objConstants.asDNS_TYPE_MX
                strText = strText & "Type             : MX" & vbCrLf
                strText = strText & "Name             : " & objDnsRecord.Name & vbCrLf
                strText = strText & "Preference       : " & objDnsRecord.Preference & vbCrLf
                strText = strText & "Mail Exchange    : " & objDnsRecord.MailExchange & vbCrLf

            Case objConstants.asDNS_TYPE_NS
                strText = strText & "Type             : NS" & vbCrLf
                strText = strText & "Name             : " & objDnsRecord.Name & vbCrLf
                strText = strText & "Name Server      : " & objDnsRecord.NameServer & vbCrLf

            Case objConstants.asDNS_TYPE_PTR
                strText = strText & "Type             : PTR" & vbCrLf
                strText = strText & "Name             : " & objDnsRecord.Name & vbCrLf
                strText = strText & "Host             : " & objDnsRecord.Address & vbCrLf

            Case objConstants.asDNS_TYPE_SOA
                strText = strText & "Type             : SOA" & vbCrLf
                strText = strText & "Name             : " & objDnsRecord.Name & vbCrLf
                strText = strText & "Name Server      : " & objDnsRecord.NameServer & vbCrLf
                strText = strText & "MailBox          : " & objDnsRecord.MailBox & vbCrLf
                strText = strText & "Serial           : " & objDnsRecord.SerialNumber & vbCrLf
                strText = strText & "Refresh          : " & objDnsRecord.RefreshInterval & vbCrLf
                strText = strText & "Retry Interval   : " & objDnsRecord.RetryInterval & vbCrLf
                strText = strText & "Expiration Limit : " & objDnsRecord.ExpirationLimit & vbCrLf
                strText = strText & "Minimum TTL      : " & objDnsRecord.MinimumTTL & vbCrLf


        End Select

        ' Added for every record after the type-specific lines, whether or not its type matched a
        ' case.
        strText = strText & "TTL              : " & objDnsRecord.TTL & vbCrLf

        ' A trailing empty line separates consecutive records in ctlQueryResults.
        strText = strText & vbCrLf

        Return strText

    End Function

End Class
