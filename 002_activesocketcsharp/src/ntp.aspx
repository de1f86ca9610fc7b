<%@ Page AutoEventWireup="true" CodeBehind="ntp.aspx.cs" Inherits="activesocketcsharp.ntp" %>
<html>
<head><title>ntp</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="TimeServer" runat="server" Text="TimeServer:" /> <asp:TextBox ID="ctlTimeServer" runat="server" /></p>
  <p><asp:Button ID="ctlQuery" runat="server" Text="Query" OnClick="ctlQuery_Click" /></p>
  <p><asp:Label ID="ResultCode" runat="server" Text="ResultCode:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="TimeInfo" runat="server" Text="TimeInfo:" /> <br /><asp:TextBox ID="ctlTimeInfo" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
</form>
</body>
</html>
