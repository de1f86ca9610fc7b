<%@ Page AutoEventWireup="true" CodeBehind="TFTP.aspx.cs" Inherits="activesocketcsharp.tftp" %>
<html>
<head><title>TFTP</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="RemoteHost" runat="server" Text="RemoteHost:" /> <asp:TextBox ID="ctlHost" runat="server" /> <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Label ID="RemoteFileTFTP" runat="server" Text="RemoteFileTFTP:" /> <asp:TextBox ID="ctlRemoteFile" runat="server" /></p>
  <p><asp:Label ID="LocalFileWindows" runat="server" Text="LocalFileWindows:" /> <asp:TextBox ID="ctlLocalFile" runat="server" /></p>
  <p><asp:Button ID="ctlCopy" runat="server" Text="Copy" OnClick="ctlCopy_Click" /></p>
  <p><asp:Label ID="Resultcode" runat="server" Text="Resultcode:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
</form>
</body>
</html>
