<%@ Page AutoEventWireup="false" CodeBehind="RSh.aspx.vb" Inherits="activesocketvb.RemoteShellPage" %>
<html>
<head><title>RSh</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Host: <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p>Command: <asp:TextBox ID="ctlCommand" runat="server" /></p>
  <p>Timeout: <asp:TextBox ID="ctlTimeout" runat="server" /></p>
  <p>User: <asp:TextBox ID="ctlUser" runat="server" /></p>
  <p><asp:Button ID="ctlLookup" runat="server" Text="Lookup" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>StdOut:<br /><asp:TextBox ID="ctlStdOut" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p>StdErr:<br /><asp:TextBox ID="ctlStdErr" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label8" runat="server" /></p>
</form>
</body>
</html>
