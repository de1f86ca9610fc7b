<%@ Page AutoEventWireup="true" CodeBehind="HttpPost.aspx.cs" Inherits="activesocketcsharp.httppost" %>
<html>
<head><title>HttpPost</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="WebSite" runat="server" Text="WebSite:" /> <asp:TextBox ID="ctlWebSite" runat="server" /> <asp:CheckBox ID="ctlUseSSL" runat="server" Text="UseSSL" /></p>
  <p><asp:Label ID="PostVariable1" runat="server" Text="PostVariable1:" /> <asp:TextBox ID="ctlVar1" runat="server" /></p>
  <p><asp:Label ID="PostVariable2" runat="server" Text="PostVariable2:" /> <asp:TextBox ID="ctlVar2" runat="server" /></p>
  <p><asp:Label ID="PostVariable3" runat="server" Text="PostVariable3:" /> <asp:TextBox ID="ctlVar3" runat="server" /></p>
  <p><asp:Button ID="ctlSubmit" runat="server" Text="Submit" OnClick="ctlSubmit_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="Responselbl" runat="server" Text="Responselbl:" /> <br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
