<%@ Page AutoEventWireup="false" CodeBehind="ssh.aspx.vb" Inherits="activesocketvb.SshPage" %>
<html>
<head><title>ssh</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>PrivateKeyFile: <asp:TextBox ID="ctlPrivateKeyFile" runat="server" /></p>
  <p>Port: <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p>Password: <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p>Host: <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p>Command: <asp:TextBox ID="ctlCommand" runat="server" /></p>
  <p>Timeout: <asp:TextBox ID="ctlTimeout" runat="server" /></p>
  <p>User: <asp:TextBox ID="ctlUser" runat="server" /></p>
  <p><asp:Button ID="ctlRun" runat="server" Text="Run" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>StdOut:<br /><asp:TextBox ID="ctlStdOut" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p>StdErr:<br /><asp:TextBox ID="ctlStdErr" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label10" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label11" runat="server" /></p>
</form>
</body>
</html>
