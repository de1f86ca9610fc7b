<%@ Page AutoEventWireup="true" CodeBehind="ssh.aspx.cs" Inherits="activesocketcsharp.ssh" %>
<html>
<head><title>ssh</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="RemoteHost" runat="server" Text="RemoteHost:" /> <asp:TextBox ID="ctlHost" runat="server" /> <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Label ID="Userlbl" runat="server" Text="Userlbl:" /> <asp:TextBox ID="ctlUser" runat="server" /></p>
  <p><asp:Label ID="Password" runat="server" Text="Password:" /> <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p><asp:Label ID="PrivateKeyFile" runat="server" Text="PrivateKeyFile:" /> <asp:TextBox ID="ctlPrivateKeyFile" runat="server" /></p>
  <p><asp:Label ID="Runthiscommand" runat="server" Text="Runthiscommand:" /> <asp:TextBox ID="ctlCommand" runat="server" /></p>
  <p><asp:Label ID="CommandTimeout" runat="server" Text="CommandTimeout:" /> <asp:TextBox ID="ctlTimeout" runat="server" /></p>
  <p><asp:Button ID="ctlRun" runat="server" Text="Run" OnClick="ctlRun_Click" /></p>
  <p><asp:Label ID="Resultcode" runat="server" Text="Resultcode:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="StdOut" runat="server" Text="StdOut:" /> <br /><asp:TextBox ID="ctlStdOut" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:Label ID="StdErr" runat="server" Text="StdErr:" /> <br /><asp:TextBox ID="ctlStdErr" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
