<%@ Page AutoEventWireup="true" CodeBehind="Pop3Form.cs" Inherits="activeemailcsharp.Pop3Form" %>
<html>
<head><title>List a POP3 mailbox</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>POP3 server: <asp:TextBox ID="ctlHost" runat="server" /> <asp:CheckBox ID="ctlSecure" runat="server" Text="Secure (SSL, port 995)" /></p>
  <p>Account: <asp:TextBox ID="ctlAccount" runat="server" /> Password: <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p><asp:Button ID="ctlListMessages" runat="server" Text="List Messages" OnClick="ctlListMessages_Click" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" Columns="80" /></p>
  <p><asp:ListBox ID="ctlMessages" runat="server" Rows="10" Width="600" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label13" runat="server" /></p>
</form>
</body>
</html>
