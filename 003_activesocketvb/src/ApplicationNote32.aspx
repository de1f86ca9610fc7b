<%@ Page AutoEventWireup="false" CodeBehind="ApplicationNote32.aspx.vb" Inherits="activesocketvb.icmp" %>
<html>
<head><title>ApplicationNote32</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Host: <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p>Ttl: <asp:TextBox ID="ctlTtl" runat="server" /></p>
  <p>Timeout: <asp:TextBox ID="ctlTimeout" runat="server" /></p>
  <p><asp:Button ID="ctlPing" runat="server" Text="Ping" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Reply:<br /><asp:TextBox ID="ctlReply" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label6" runat="server" /></p>
</form>
</body>
</html>
