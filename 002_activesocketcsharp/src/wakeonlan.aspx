<%@ Page AutoEventWireup="true" CodeBehind="wakeonlan.aspx.cs" Inherits="activesocketcsharp.wakeonlan" %>
<html>
<head><title>wakeonlan</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="MACAddress" runat="server" Text="MACAddress:" /> <asp:TextBox ID="ctlMacAddress" runat="server" /></p>
  <p><asp:Button ID="ctlWakeup" runat="server" Text="Wakeup" OnClick="ctlWakeup_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
</form>
</body>
</html>
