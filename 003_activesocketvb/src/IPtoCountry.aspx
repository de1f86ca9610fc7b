<%@ Page AutoEventWireup="false" CodeBehind="IPtoCountry.aspx.vb" Inherits="activesocketvb.iptocountry" %>
<html>
<head><title>IPtoCountry</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Host: <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p>CountryCode: <asp:TextBox ID="ctlCountryCode" runat="server" /></p>
  <p>CountryCodeEx: <asp:TextBox ID="ctlCountryCodeEx" runat="server" /></p>
  <p>CountryName: <asp:TextBox ID="ctlCountryName" runat="server" /></p>
  <p><asp:Button ID="ctlQuery" runat="server" Text="Query" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label6" runat="server" /></p>
</form>
</body>
</html>
