<%@ Page AutoEventWireup="false" CodeBehind="msn.aspx.vb" Inherits="activesocketvb.msn" %>
<html>
<head id="Head1" runat="server"><title>msn</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Message: <asp:TextBox ID="ctlMessage" runat="server" /></p>
  <p>Account: <asp:TextBox ID="ctlAccount" runat="server" /></p>
  <p>Password: <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p>Recipient: <asp:TextBox ID="ctlRecipient" runat="server" /></p>
  <p><asp:Button ID="ctlSend" runat="server" Text="Send" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label6" runat="server" /></p>
</form>
</body>
</html>
