<%@ Page AutoEventWireup="false" CodeBehind="http.aspx.vb" Inherits="activesocketvb.http" %>
<html>
<head><title>http</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>WebSite: <asp:TextBox ID="ctlWebSite" runat="server" /></p>
  <p>WebPassword: <asp:TextBox ID="ctlWebPassword" runat="server" /></p>
  <p>WebAccount: <asp:TextBox ID="ctlWebAccount" runat="server" /></p>
  <p><asp:CheckBox ID="ctlUseSSL" runat="server" Text="UseSSL" /></p>
  <p><asp:Button ID="ctlSubmit" runat="server" Text="Submit" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Response:<br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /></p>
</form>
</body>
</html>
