<%@ Page AutoEventWireup="false" CodeBehind="ftp.aspx.vb" Inherits="activesocketvb.ftp" %>
<html>
<head><title>ftp</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>FtpServer: <asp:TextBox ID="ctlFtpServer" runat="server" /></p>
  <p>FtpPassword: <asp:TextBox ID="ctlFtpPassword" runat="server" /></p>
  <p>FtpAccount: <asp:TextBox ID="ctlFtpAccount" runat="server" /></p>
  <p><asp:CheckBox ID="ctlPASV" runat="server" Text="PASV" /></p>
  <p>Directory: <asp:TextBox ID="ctlDirectory" runat="server" /></p>
  <p>Port: <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p><asp:Button ID="ctlSubmit" runat="server" Text="Submit" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Response:<br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label8" runat="server" /></p>
</form>
</body>
</html>
