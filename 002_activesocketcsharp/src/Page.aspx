<%@ Page AutoEventWireup="true" CodeBehind="Page.aspx.cs" Inherits="activesocketcsharp.RemoteShellPage" %>
<html>
<head><title>Page</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="RemoteHost" runat="server" Text="RemoteHost:" /> <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p><asp:Label ID="Runthiscommand" runat="server" Text="Runthiscommand:" /> <asp:TextBox ID="ctlCommand" runat="server" /></p>
  <p><asp:Label ID="Commandtimeout" runat="server" Text="Commandtimeout:" /> <asp:TextBox ID="ctlTimeout" runat="server" /></p>
  <p><asp:Label ID="Userlbl" runat="server" Text="Userlbl:" /> <asp:TextBox ID="ctlUser" runat="server" /></p>
  <p><asp:Button ID="ctlLookup" runat="server" Text="Lookup" OnClick="ctlLookup_Click" /></p>
  <p><asp:Label ID="Resultcode" runat="server" Text="Resultcode:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="StdOut" runat="server" Text="StdOut:" /> <br /><asp:TextBox ID="ctlStdOut" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:Label ID="StdErr" runat="server" Text="StdErr:" /> <br /><asp:TextBox ID="ctlStdErr" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
