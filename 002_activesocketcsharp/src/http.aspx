<%@ Page AutoEventWireup="true" CodeBehind="http.aspx.cs" Inherits="activesocketcsharp.http" %>
<html>
<head><title>http</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="WebSite" runat="server" Text="WebSite:" /> <asp:TextBox ID="ctlWebSite" runat="server" /> <asp:CheckBox ID="ctlUseSSL" runat="server" Text="UseSSL" /></p>
  <p><asp:Label ID="FTPServer" runat="server" Text="FTPServer:" /> <asp:TextBox ID="ctlWebAccount" runat="server" /></p>
  <p><asp:Label ID="Label8" runat="server" Text="Label8:" /> <asp:TextBox ID="ctlWebPassword" runat="server" /></p>
  <p><asp:Button ID="ctlSubmit" runat="server" Text="Submit" OnClick="ctlSubmit_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="Responselbl" runat="server" Text="Responselbl:" /> <br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
