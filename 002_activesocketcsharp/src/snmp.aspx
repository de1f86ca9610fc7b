<%@ Page AutoEventWireup="true" CodeBehind="snmp.aspx.cs" Inherits="activesocketcsharp.snmp" %>
<html>
<head><title>snmp</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="RemoteAgent" runat="server" Text="RemoteAgent:" /> <asp:TextBox ID="ctlAgent" runat="server" /> <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Label ID="Community" runat="server" Text="Community:" /> <asp:TextBox ID="ctlCommunity" runat="server" /></p>
  <p><asp:Label ID="Protocol" runat="server" Text="Protocol:" /> <asp:DropDownList ID="ctlProtocol" runat="server" /></p>
  <p><asp:Label ID="OIDObjectID" runat="server" Text="OIDObjectID:" /> <asp:TextBox ID="ctlOID" runat="server" /></p>
  <p><asp:Button ID="ctlGet" runat="server" Text="Get" OnClick="ctlGet_Click" /></p>
  <p><asp:Button ID="ctlGetNext" runat="server" Text="GetNext" OnClick="ctlGetNext_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="DataType" runat="server" Text="DataType:" /> <asp:TextBox ID="ctlDataType" runat="server" /></p>
  <p><asp:Label ID="DataValue" runat="server" Text="DataValue:" /> <asp:TextBox ID="ctlDataValue" runat="server" /></p>
</form>
</body>
</html>
