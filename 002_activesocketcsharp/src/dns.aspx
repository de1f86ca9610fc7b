<%@ Page AutoEventWireup="true" CodeBehind="dns.aspx.cs" Inherits="activesocketcsharp.dns" %>
<html>
<head><title>dns</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="DNSServer" runat="server" Text="DNSServer:" /> <asp:TextBox ID="ctlDnsServer" runat="server" /></p>
  <p><asp:Label ID="Label6" runat="server" Text="Label6:" /> <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p><asp:Button ID="ctlLookup" runat="server" Text="Lookup" OnClick="ctlLookup_Click" /></p>
  <p><asp:Label ID="Resultlbl" runat="server" Text="Resultlbl:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="Results" runat="server" Text="Results:" /> <br /><asp:TextBox ID="ctlQueryResults" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
