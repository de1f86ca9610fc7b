<%@ Page AutoEventWireup="false" CodeBehind="wakeonlan.aspx.vb" Inherits="activesocketvb.wakeonlan" %>
<html>
<head><title>wakeonlan</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>MacAddress: <asp:TextBox ID="ctlMacAddress" runat="server" /></p>
  <p><asp:Button ID="ctlWakeup" runat="server" Text="Wakeup" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /></p>
</form>
</body>
</html>
