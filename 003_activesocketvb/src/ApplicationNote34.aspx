<%@ Page AutoEventWireup="false" CodeBehind="ApplicationNote34.aspx.vb" Inherits="activesocketvb.httppost" %>
<html>
<head><title>ApplicationNote34</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>WebSite: <asp:TextBox ID="ctlWebSite" runat="server" /></p>
  <p>Var2: <asp:TextBox ID="ctlVar2" runat="server" /></p>
  <p><asp:CheckBox ID="ctlUseSSL" runat="server" Text="UseSSL" /></p>
  <p>Var1: <asp:TextBox ID="ctlVar1" runat="server" /></p>
  <p>Var3: <asp:TextBox ID="ctlVar3" runat="server" /></p>
  <p>TextBox2: <asp:TextBox ID="TextBox2" runat="server" /></p>
  <p><asp:Button ID="ctlSubmit" runat="server" Text="Submit" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Response:<br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label8" runat="server" /></p>
</form>
</body>
</html>
