<%@ Page ValidateRequest="false" AutoEventWireup="true" CodeBehind="SmtpForm.cs" Inherits="activeemailcsharp.SmtpForm" %>
<html>
<head><title>Send an e-mail</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>SMTP server: <asp:TextBox ID="ctlHost" runat="server" /> <asp:CheckBox ID="ctlSecure" runat="server" Text="Secure (SSL, port 465)" /></p>
  <p><asp:CheckBox ID="ctlAuthentication" runat="server" Text="Log in" /> Account: <asp:TextBox ID="ctlAccount" runat="server" /> Password: <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p>From: <asp:TextBox ID="ctlFromAddress" runat="server" /></p>
  <p>To: <asp:TextBox ID="ctlToAddress" runat="server" /></p>
  <p>Cc: <asp:TextBox ID="ctlCcAddress" runat="server" /></p>
  <p>Bcc: <asp:TextBox ID="ctlBccAddress" runat="server" /></p>
  <p>Subject: <asp:TextBox ID="ctlSubject" runat="server" /></p>
  <p>Priority: <asp:DropDownList ID="ctlPriority" runat="server" /> Encoding: <asp:DropDownList ID="ctlEncoding" runat="server" /> Format: <asp:DropDownList ID="ctlFormat" runat="server" /></p>
  <p>Body:<br /><asp:TextBox ID="ctlBody" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:Button ID="ctlSend" runat="server" Text="Send" OnClick="ctlSend_Click" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" Columns="80" /></p>
  <p><asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label10" runat="server" /> <asp:Label ID="Label11" runat="server" /> <asp:Label ID="Label12" runat="server" /> <asp:Label ID="Label13" runat="server" /> <asp:Label ID="Label14" runat="server" /> <asp:Label ID="Label15" runat="server" /></p>
</form>
</body>
</html>
