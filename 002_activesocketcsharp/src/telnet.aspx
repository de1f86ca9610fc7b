<%@ Page AutoEventWireup="true" CodeBehind="telnet.aspx.cs" Inherits="activesocketcsharp.telnet" %>
<html>
<head><title>telnet</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="Host" runat="server" Text="Host:" /> <asp:TextBox ID="ctlHost" runat="server" /> <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Label ID="Command" runat="server" Text="Command:" /> <asp:TextBox ID="ctlCommand" runat="server" /></p>
  <p><asp:Button ID="ctlConnect" runat="server" Text="Connect" OnClick="ctlConnect_Click" /></p>
  <p><asp:Label ID="Resultcode" runat="server" Text="Resultcode:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="Received" runat="server" Text="Received:" /> <br /><asp:TextBox ID="ctlReceived" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
