<%@ Page AutoEventWireup="false" CodeBehind="Ntp.aspx.vb" Inherits="activesocketvb.NtpPage" %>
<html>
<head><title>Ntp</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>TimeServer: <asp:TextBox ID="ctlTimeServer" runat="server" /></p>
  <p><asp:Button ID="ctlQuery" runat="server" Text="Query" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>TimeInfo:<br /><asp:TextBox ID="ctlTimeInfo" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /></p>
</form>
</body>
</html>
