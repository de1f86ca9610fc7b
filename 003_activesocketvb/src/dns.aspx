<%@ Page AutoEventWireup="false" CodeBehind="dns.aspx.vb" Inherits="activesocketvb.dns" %>
<html>
<head><title>dns</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>DnsServer: <asp:TextBox ID="ctlDnsServer" runat="server" /></p>
  <p>Host: <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p><asp:Button ID="ctlLookup" runat="server" Text="Lookup" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>QueryResults:<br /><asp:TextBox ID="ctlQueryResults" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /></p>
</form>
</body>
</html>
