<%@ Page AutoEventWireup="false" CodeBehind="MmsMm7Form.aspx.vb" Inherits="xmsvb.MmsMm7Form" %>
<html>
<head><title>MmsMm7Form</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>URL: <asp:TextBox ID="ctlURL" runat="server" /></p>
  <p><asp:CheckBox ID="ctlUseSSL" runat="server" Text="UseSSL" /></p>
  <p>Password: <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p>Account: <asp:TextBox ID="ctlAccount" runat="server" /></p>
  <p>Recipient: <asp:TextBox ID="ctlRecipient" runat="server" /></p>
  <p>Sender: <asp:TextBox ID="ctlSender" runat="server" /></p>
  <p>Subject: <asp:TextBox ID="ctlSubject" runat="server" /></p>
  <p>MSG: <asp:TextBox ID="ctlMSG" runat="server" /></p>
  <p>Attachment: <asp:TextBox ID="ctlAttachment" runat="server" /></p>
  <p><asp:Button ID="ctlSendMessage" runat="server" Text="SendMessage" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label12" runat="server" /> <asp:Label ID="Label13" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label14" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label16" runat="server" /></p>
</form>
</body>
</html>
