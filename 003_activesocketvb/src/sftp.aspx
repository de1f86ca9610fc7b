<%@ Page AutoEventWireup="false" CodeBehind="sftp.aspx.vb" Inherits="activesocketvb.SftpCopyPage" %>
<html>
<head id="Head1" runat="server"><title>sftp</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Port: <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p>Password: <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p>Host: <asp:TextBox ID="ctlHost" runat="server" /></p>
  <p>User: <asp:TextBox ID="ctlUser" runat="server" /></p>
  <p>RemoteFile: <asp:TextBox ID="ctlRemoteFile" runat="server" /></p>
  <p>LocalFile: <asp:TextBox ID="ctlLocalFile" runat="server" /></p>
  <p><asp:Button ID="ctlCopy" runat="server" Text="Copy" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label11" runat="server" /></p>
</form>
</body>
</html>
