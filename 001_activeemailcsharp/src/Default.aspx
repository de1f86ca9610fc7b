<%@ Page AutoEventWireup="true" CodeBehind="Default.aspx.cs" Inherits="activeemailcsharp._Default" %>
<html>
<head><title>E-mail samples</title></head>
<body>
<form id="form1" runat="server">
  <ul>
    <li><a href="SmtpForm.aspx">Send an e-mail (SMTP)</a></li>
    <li><a href="Pop3Form.aspx">List a mailbox (POP3)</a></li>
  </ul>
</form>
</body>
</html>
