<%@ Page AutoEventWireup="false" CodeBehind="telnet.aspx.vb" Inherits="activesocketvb.telnet" %>
<html>
<head><title>telnet</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Host: <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p>Command: <asp:TextBox ID="ctlCommand" runat="server" /></p>
  <p>Port: <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Button ID="ctlConnect" runat="server" Text="Connect" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Received:<br /><asp:TextBox ID="ctlReceived" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label6" runat="server" /></p>
</form>
</body>
</html>
