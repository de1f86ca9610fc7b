<%@ Page AutoEventWireup="true" CodeBehind="Icmp.aspx.cs" Inherits="activesocketcsharp.icmp" %>
<html>
<head><title>Icmp</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="Host" runat="server" Text="Host:" /> <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p><asp:Label ID="Timeout" runat="server" Text="Timeout:" /> <asp:TextBox ID="ctlTimeout" runat="server" /></p>
  <p><asp:Label ID="TTL" runat="server" Text="TTL:" /> <asp:TextBox ID="ctlTtl" runat="server" /></p>
  <p><asp:Button ID="ctlPing" runat="server" Text="Ping" OnClick="ctlPing_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="Reply" runat="server" Text="Reply:" /> <br /><asp:TextBox ID="ctlReply" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
