<%@ Page AutoEventWireup="true" CodeBehind="IpToCountry.aspx.cs" Inherits="activesocketcsharp.iptocountry" %>
<html>
<head><title>IpToCountry</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="Host" runat="server" Text="Host:" /> <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p><asp:Button ID="ctlQuery" runat="server" Text="Query" OnClick="ctlQuery_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="CountryCode" runat="server" Text="CountryCode:" /> <asp:TextBox ID="ctlCountryCode" runat="server" /></p>
  <p><asp:Label ID="CountryCodeEx" runat="server" Text="CountryCodeEx:" /> <asp:TextBox ID="ctlCountryCodeEx" runat="server" /></p>
  <p><asp:Label ID="CountryName" runat="server" Text="CountryName:" /> <asp:TextBox ID="ctlCountryName" runat="server" /></p>
</form>
</body>
</html>
