<%@ Page AutoEventWireup="true" CodeBehind="FTP.aspx.cs" Inherits="activesocketcsharp.ftp" %>
<html>
<head><title>FTP</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="FTPServer" runat="server" Text="FTPServer:" /> <asp:TextBox ID="ctlFtpServer" runat="server" /> <asp:TextBox ID="ctlPort" runat="server" /> <asp:CheckBox ID="ctlPASV" runat="server" Text="PASV" /></p>
  <p><asp:Label ID="FTPAccount" runat="server" Text="FTPAccount:" /> <asp:TextBox ID="ctlFtpAccount" runat="server" /></p>
  <p><asp:Label ID="FTPPassword" runat="server" Text="FTPPassword:" /> <asp:TextBox ID="ctlFtpPassword" runat="server" /></p>
  <p><asp:Label ID="ChangeDirectory" runat="server" Text="ChangeDirectory:" /> <asp:TextBox ID="ctlDirectory" runat="server" /></p>
  <p><asp:Button ID="ctlSubmit" runat="server" Text="Submit" OnClick="ctlSubmit_Click" /></p>
  <p><asp:Label ID="Result" runat="server" Text="Result:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="Responselbl" runat="server" Text="Responselbl:" /> <br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
