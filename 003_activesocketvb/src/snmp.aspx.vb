' An ASP.NET page reads a single SNMP variable from an agent using the ASOCKETLib SnmpManager. The
' first load fills in defaults. Each button click then sets the protocol version, initializes the
' manager, opens a session to the agent, community and port, and makes a request. It shows the
' value's type and value, plus an error code and description. Each step runs only while LastError
' is still 0, and Close runs in every case. GetNext writes the returned OID back into the OID box,
' so repeated clicks step forward through the agent's variables.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class snmp
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' A page object is created for each request, so this manager lasts one request, and every
    ''' click opens and closes its own session.
    ''' </summary>
    Dim objSnmpManager As New ASOCKETLib.SnmpManager
    Dim objConstants As New ASOCKETLib.SocketConstants

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Defaults are filled in only on the first request; on a postback the user's edited values
        ' are kept instead.
        If Not IsPostBack Then
            ctlInfo.Text = "Build: " & objSnmpManager.Build & "; Module: " & objSnmpManager.Module

            ctlAgent.Text = "localhost"
            ctlPort.Text = "161"
            ctlCommunity.Text = "public"
            ctlOID.Text = "system.sysName.0"
            ctlProtocol.Items.Clear()
            ctlProtocol.Items.Add("SNMP v2c")
            ctlProtocol.Items.Add("SNMP v1")
            ctlResult.Text = ""
            ctlDataType.Text = ""
            ctlDataValue.Text = ""
        End If
    End Sub

    Protected Sub ctlGet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctlGet.Click
        Dim lLastError As Integer
        Dim objSnmpObject As ASOCKETLib.SnmpObject

        objSnmpManager.Clear()

        ' Any selection other than the exact text "SNMP v1" uses v2c.
        If ctlProtocol.SelectedItem.Text = "SNMP v1" Then
            objSnmpManager.ProtocolVersion = objConstants.asSNMP_VERSION_V1
        Else
            objSnmpManager.ProtocolVersion = objConstants.asSNMP_VERSION_V2C
        End If

        objSnmpManager.Initialize()
        lLastError = objSnmpManager.LastError

        If lLastError = 0 Then
            ' A port that is not a number makes Integer.Parse throw, which aborts the click before
            ' LastError is checked or Close runs.
            objSnmpManager.Open(ctlAgent.Text, ctlCommunity.Text, Integer.Parse(ctlPort.Text))
            lLastError = objSnmpManager.LastError
        End If

        If lLastError = 0 Then
            objSnmpObject = objSnmpManager.Get(ctlOID.Text)
            lLastError = objSnmpManager.LastError
        End If

        If lLastError = 0 Then
            ctlDataType.Text = GetTypeString(objSnmpObject.Type)
            ctlDataValue.Text = objSnmpObject.Value
        End If

        ' This runs on success too, showing 0 with its description, and otherwise shows the code
        ' of the first failing step.
        ctlResult.Text = lLastError & ": " & objSnmpManager.GetErrorDescription(lLastError)

        ' This runs even when Initialize or Open failed.
        objSnmpManager.Close()
    End Sub

    Protected Sub ctlGetNext_Click(sender As Object, e As EventArgs) Handles ctlGetNext.Click
        Dim lLastError As Integer
        Dim objSnmpObject As ASOCKETLib.SnmpObject
        Dim sOID As String

        sOID = ctlOID.Text

        If ctlProtocol.SelectedItem.Text = "SNMP v1" Then
            objSnmpManager.ProtocolVersion = objConstants.asSNMP_VERSION_V1
        Else
            objSnmpManager.ProtocolVersion = objConstants.asSNMP_VERSION_V2C
        End If

        objSnmpManager.Initialize()
        lLastError = objSnmpManager.LastError

        If lLastError = 0 Then
            objSnmpManager.Open(ctlAgent.Text, ctlCommunity.Text, Integer.Parse(ctlPort.Text))
            lLastError = objSnmpManager.LastError
        End If

        If lLastError = 0 Then
            ' GetNext takes no OID, so this Get of the typed OID gives it its starting point.
            objSnmpObject = objSnmpManager.Get(ctlOID.Text)
            lLastError = objSnmpManager.LastError
        End If

        If lLastError = 0 Then
            objSnmpObject = objSnmpManager.GetNext()
            lLastError = objSnmpManager.LastError
        End If

        If lLastError = 0 Then
            ctlDataType.Text = GetTypeString(objSnmpObject.Type)
            ctlDataValue.Text = objSnmpObject.Value
            sOID = objSnmpObject.OID
        End If

        ' On failure sOID still holds the typed text, so the box stays unchanged; on success it
        ' holds the next OID.
        ctlOID.Text = sOID
        ctlResult.Text = lLastError & ": " & objSnmpManager.GetErrorDescription(lLastError)

        objSnmpManager.Close()
    End Sub

    ''' <summary>
    ''' The first matching constant wins, and numType is compared against each one in turn; any
    ''' value not in the list yields "UNKNOWN".
    ''' </summary>
    Private Function GetTypeString(ByVal numType As Object) As String

        Select Case numType
            Case objConstants.asSNMP_TYPE_INTEGER32
                GetTypeString = "asSNMP_TYPE_INTEGER32"
            Case objConstants.asSNMP_TYPE_BITS
                GetTypeString = "asSNMP_TYPE_BITS"
            Case objConstants.asSNMP_TYPE_OCTETSTRING
                GetTypeString = "asSNMP_TYPE_OCTETSTRING"
            Case objConstants.asSNMP_TYPE_NULL
                GetTypeString = "asSNMP_TYPE_NULL"
            Case objConstants.asSNMP_TYPE_OBJECTIDENTIFIER
                GetTypeString = "asSNMP_TYPE_OBJECTIDENTIFIER"
            Case objConstants.asSNMP_TYPE_SEQUENCE
                GetTypeString = "asSNMP_TYPE_SEQUENCE"
            Case objConstants.asSNMP_TYPE_IPADDRESS
                GetTypeString = "asSNMP_TYPE_IPADDRESS"
            Case objConstants.asSNMP_TYPE_COUNTER32
                GetTypeString = "asSNMP_TYPE_COUNTER32"
            Case objConstants.asSNMP_TYPE_GAUGE32
                GetTypeString = "asSNMP_TYPE_GAUGE32"
            Case objConstants.asSNMP_TYPE_TIMETICKS
                GetTypeString = "asSNMP_TYPE_TIMETICKS"
            Case objConstants.asSNMP_TYPE_OPAQUE
                GetTypeString = "asSNMP_TYPE_OPAQUE"
            Case objConstants.asSNMP_TYPE_COUNTER64
                GetTypeString = "asSNMP_TYPE_COUNTER64"
            Case objConstants.asSNMP_TYPE_UNSIGNED32
                GetTypeString = "asSNMP_TYPE_UNSIGNED32"
            Case Else
                GetTypeString = "UNKNOWN"
        End Select
    End Function

End Class
