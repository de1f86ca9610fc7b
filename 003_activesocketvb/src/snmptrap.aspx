<%@ Page AutoEventWireup="false" CodeBehind="snmptrap.vb" Inherits="activesocketvb.snmptrap" %>
<html>
<head><title>snmptrap</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Agent: <asp:TextBox ID="ctlAgent" runat="server" /></p>
  <p>OID: <asp:TextBox ID="ctlOID" runat="server" /></p>
  <p>Community: <asp:TextBox ID="ctlCommunity" runat="server" /></p>
  <p>Port: <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p>Protocol: <asp:DropDownList ID="ctlProtocol" runat="server" /></p>
  <p>DataType: <asp:DropDownList ID="ctlDataType" runat="server" /></p>
  <p>DataValue: <asp:TextBox ID="ctlDataValue" runat="server" /></p>
  <p><asp:Button ID="ctlGet" runat="server" Text="Get" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label9" runat="server" /></p>
</form>
</body>
</html>
