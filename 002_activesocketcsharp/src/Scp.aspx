<%@ Page AutoEventWireup="true" CodeBehind="Scp.aspx.cs" Inherits="activesocketcsharp.scp" %>
<html>
<head><title>Scp</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="RemoteHost" runat="server" Text="RemoteHost:" /> <asp:TextBox ID="ctlHost" runat="server" /> <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Label ID="Userlbl" runat="server" Text="Userlbl:" /> <asp:TextBox ID="ctlUser" runat="server" /></p>
  <p><asp:Label ID="Password" runat="server" Text="Password:" /> <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p><asp:Label ID="RemoteFileLinux" runat="server" Text="RemoteFileLinux:" /> <asp:TextBox ID="ctlRemoteFile" runat="server" /></p>
  <p><asp:Label ID="LocalFileWindows" runat="server" Text="LocalFileWindows:" /> <asp:TextBox ID="ctlLocalFile" runat="server" /></p>
  <p><asp:Button ID="ctlCopy" runat="server" Text="Copy" OnClick="ctlCopy_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
</form>
</body>
</html>
