' Serves a web form that sends one SNMP trap carrying a single typed variable to a chosen host,
' using the ASOCKETLib SnmpTrapManager and SnmpTrap objects. Page_Load fills the form with
' defaults on the first request only, and the button handler reads the form back to build and send
' the trap. The handler must call Clear, set ProtocolVersion, call Initialize, Send and then
' Shutdown, in that order. Each stage checks LastError, and the first non-zero code stops later
' stages and is shown with its description. GetTypeCode turns the chosen type name into the
' library constant.
Imports System
Imports ASOCKETLib

Public Class snmptrap
    Inherits System.Web.UI.Page

    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlAgent As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlOID As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlCommunity As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlResult As System.Web.UI.WebControls.TextBox
    Protected WithEvents ctlGet As System.Web.UI.WebControls.Button
    Protected WithEvents HyperLink1 As System.Web.UI.WebControls.HyperLink
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlPort As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlProtocol As System.Web.UI.WebControls.DropDownList
    Protected WithEvents ctlDataType As System.Web.UI.WebControls.DropDownList
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlDataValue As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label8 As System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As System.Web.UI.WebControls.Label
    Protected WithEvents ctlInfo As System.Web.UI.WebControls.Label

    ''' <summary>
    ''' ASP.NET builds a new page instance for each request, so every postback gets its own manager
    ''' and constants object.
    ''' </summary>
    Dim objSnmpTrapManager As New SnmpTrapManager()
    Dim objConstants As New SocketConstants()

    ''' <summary>
    ''' Defaults are written only on the first request; on postbacks the controls keep the user's
    ''' edits through view state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' static list of supported snmp object types
        Dim astrSupportedTypes() As String = New String(14) {"asSNMP_TYPE_UNDEFINED", "asSNMP_TYPE_INTEGER32", "asSNMP_TYPE_BITS", "asSNMP_TYPE_OCTETSTRING", "asSNMP_TYPE_NULL", "asSNMP_TYPE_OBJECTIDENTIFIER", "asSNMP_TYPE_SEQUENCE", "asSNMP_TYPE_IPADDRESS", "asSNMP_TYPE_COUNTER32", "asSNMP_TYPE_GAUGE32", "asSNMP_TYPE_TIMETICKS", "asSNMP_TYPE_OPAQUE", "asSNMP_TYPE_COUNTER64", "asSNMP_TYPE_UNSIGNED32", "asSNMP_TYPE_COUNTER64"}

        If Not IsPostBack Then

            ' show some info
            ctlInfo.Text = "Build: " & objSnmpTrapManager.Build & "; Module: " & objSnmpTrapManager.Module

            ' default values
            ctlAgent.Text = "localhost"
            ctlPort.Text = "162"
            ctlCommunity.Text = "public"

            ' supported SNMP protocol version (1.0 (v1) or 2.0 (v2c))
            ctlProtocol.Items.Clear()
            ' Items added as plain strings get a value equal to their text, so the first item,
            ' "SNMP v2c", is selected by default and ctlGet_Click can compare SelectedValue
            ' against the display text.
            ctlProtocol.Items.Add("SNMP v2c")
            ctlProtocol.Items.Add("SNMP v1")

            ' the requested object
            ctlOID.Text = "system.sysDescr.0"

            ' the supported data types
            ctlDataType.Items.Clear()
            For Each strType As String In astrSupportedTypes
                ctlDataType.Items.Add(strType)
            Next
            ' Selecting by value works because each type name was added as both text and value.
            ctlDataType.SelectedValue = "asSNMP_TYPE_OCTETSTRING"

            ' the object data
            ctlDataValue.Text = "A system description"

            ctlResult.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' A single lngError carries the state between stages. It starts at 0, is overwritten by each
    ''' LastError, and any non-zero value skips the remaining stages, though the result line and
    ''' Shutdown still run.
    ''' </summary>
    Protected Sub ctlGet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlGet.Click

        Dim objSnmpObject As SnmpObject
        Dim objSnmpTrap As ASOCKETLib.SnmpTrap
        Dim lngError As Integer

        ' reset the manager
        objSnmpTrapManager.Clear()

        ' apply the protocol version
        If ctlProtocol.SelectedValue = "SNMP v1" Then
            objSnmpTrapManager.ProtocolVersion = objConstants.asSNMP_VERSION_V1
        Else
            objSnmpTrapManager.ProtocolVersion = objConstants.asSNMP_VERSION_V2C
        End If

        ' init
        objSnmpTrapManager.Initialize()

        ' check possible init error
        lngError = objSnmpTrapManager.LastError
        ' The trap is built only after a clean Initialize; otherwise lngError keeps the init error
        ' for display.
        If lngError = 0 Then

            ' create the snmp trap
            objSnmpTrap = New ASOCKETLib.SnmpTrap()

            ' create the snmp object
            objSnmpObject = New SnmpObject()

            ' reset the snmp trap
            objSnmpTrap.Clear()

            ' define the snmp trap
            objSnmpTrap.Host = ctlAgent.Text
            objSnmpTrap.Community = ctlCommunity.Text
            ' Int32.Parse throws on an empty or non-numeric port, so such input raises an
            ' exception before any trap is sent.
            objSnmpTrap.Port = Int32.Parse(ctlPort.Text)

            ' reset the snmp object
            objSnmpObject.Clear()

            ' define the snmp object
            objSnmpObject.OID = ctlOID.Text

            ' the snmp object data type
            objSnmpObject.Type = GetTypeCode(ctlDataType.SelectedItem.Value.ToString())

            ' the snmp object value
            objSnmpObject.Value = ctlDataValue.Text

            ' add the object to the trap
            objSnmpTrap.AddObject(objSnmpObject)

            ' check possible create trap error
            lngError = objSnmpTrap.LastError

        End If

        ' When Initialize failed, objSnmpTrap was never assigned, but this block is skipped
        ' because lngError is still non-zero.
        If lngError = 0 Then

            ' send the trap
            objSnmpTrapManager.Send(objSnmpTrap)

            ' check possible send error
            lngError = objSnmpTrapManager.LastError

        End If

        ' On success this shows 0 followed by the manager's description for code 0; otherwise it
        ' shows the first failing stage's code.
        ctlResult.Text = lngError & ": " & objSnmpTrapManager.GetErrorDescription(lngError)

        ' reset everything
        objSnmpTrapManager.Shutdown()

    End Sub

    ''' <summary>
    ''' Parameter is Object, so Select Case compares it as a string against each constant name and
    ''' returns the matching ASOCKETLib value.
    ''' </summary>
    Private Function GetTypeCode(ByVal strType As Object) As Integer

        ' by checking the type we try to find
        ' the associated ASOCKETLib constant.
        Select Case strType
            Case "asSNMP_TYPE_INTEGER32"
                Return objConstants.asSNMP_TYPE_INTEGER32
            Case "asSNMP_TYPE_BITS"
                Return objConstants.asSNMP_TYPE_BITS
            Case "asSNMP_TYPE_OCTETSTRING"
                Return objConstants.asSNMP_TYPE_OCTETSTRING
            Case "asSNMP_TYPE_NULL"
                Return objConstants.asSNMP_TYPE_NULL
            Case "asSNMP_TYPE_OBJECTIDENTIFIER"
                Return objConstants.asSNMP_TYPE_OBJECTIDENTIFIER
            Case "asSNMP_TYPE_SEQUENCE"
                Return objConstants.asSNMP_TYPE_SEQUENCE
            Case "asSNMP_TYPE_IPADDRESS"
                Return objConstants.asSNMP_TYPE_IPADDRESS
            Case "asSNMP_TYPE_COUNTER32"
                Return objConstants.asSNMP_TYPE_COUNTER32
            Case "asSNMP_TYPE_GAUGE32"
                Return objConstants.asSNMP_TYPE_GAUGE32
            Case "asSNMP_TYPE_TIMETICKS"
                Return objConstants.asSNMP_TYPE_TIMETICKS
            Case "asSNMP_TYPE_OPAQUE"
                Return objConstants.asSNMP_TYPE_OPAQUE
            Case "asSNMP_TYPE_COUNTER64"
                Return objConstants.asSNMP_TYPE_COUNTER64
            Case "asSNMP_TYPE_UNSIGNED32"
                Return objConstants.asSNMP_TYPE_UNSIGNED32
            ' Any unlisted name, including "asSNMP_TYPE_UNDEFINED" itself, maps to the undefined
            ' type code.
            Case Else
                Return objConstants.asSNMP_TYPE_UNDEFINED
        End Select

    End Function

End Class
