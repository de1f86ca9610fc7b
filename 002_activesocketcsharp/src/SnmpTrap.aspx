<%@ Page AutoEventWireup="true" CodeBehind="SnmpTrap.aspx.cs" Inherits="activesocketcsharp.snmptrap" %>
<html>
<head><title>SnmpTrap</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="RemoteAgent" runat="server" Text="RemoteAgent:" /> <asp:TextBox ID="ctlAgent" runat="server" /> <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Label ID="Community" runat="server" Text="Community:" /> <asp:TextBox ID="ctlCommunity" runat="server" /></p>
  <p><asp:Label ID="Protocol" runat="server" Text="Protocol:" /> <asp:DropDownList ID="ctlProtocol" runat="server" /></p>
  <p><asp:Label ID="SendOIDObjectID" runat="server" Text="SendOIDObjectID:" /> <asp:TextBox ID="ctlOID" runat="server" /></p>
  <p><asp:Label ID="SendDataType" runat="server" Text="SendDataType:" /> <asp:DropDownList ID="ctlDataType" runat="server" /></p>
  <p><asp:Label ID="SendDataValue" runat="server" Text="SendDataValue:" /> <asp:TextBox ID="ctlDataValue" runat="server" /></p>
  <p><asp:Button ID="ctlGet" runat="server" Text="Get" OnClick="ctlGet_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
</form>
</body>
</html>
