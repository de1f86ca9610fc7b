<%@ Page AutoEventWireup="true" CodeBehind="MSN.aspx.cs" Inherits="activesocketcsharp.msn" %>
<html>
<head><title>MSN</title></head>
<body>
<form id="form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p><asp:Label ID="MSNAccount" runat="server" Text="MSNAccount:" /> <asp:TextBox ID="ctlAccount" runat="server" /></p>
  <p><asp:Label ID="MSNpassword" runat="server" Text="MSNpassword:" /> <asp:TextBox ID="ctlPassword" runat="server" /></p>
  <p><asp:Label ID="Recipient" runat="server" Text="Recipient:" /> <asp:TextBox ID="ctlRecipient" runat="server" /></p>
  <p><asp:Label ID="Message" runat="server" Text="Message:" /> <asp:TextBox ID="ctlMessage" runat="server" /></p>
  <p><asp:Button ID="ctlSend" runat="server" Text="Send" OnClick="ctlSend_Click" /></p>
  <p><asp:Label ID="ResultCode" runat="server" Text="ResultCode:" /> <asp:TextBox ID="ctlResult" runat="server" /></p>
</form>
</body>
</html>
