<%@ Page AutoEventWireup="false" CodeBehind="smssmppform.aspx.vb" Inherits="xmsvb.SmsSmppForm" %>
<html>
<head><title>smssmppform</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>ServerPort: <asp:TextBox ID="ctlServerPort" runat="server" /></p>
  <p><asp:CheckBox ID="ctlUnicode" runat="server" Text="Unicode" /></p>
  <p>Message: <asp:TextBox ID="ctlMessage" runat="server" /></p>
  <p>Recipient: <asp:TextBox ID="ctlRecipient" runat="server" /></p>
  <p>SystemPassword: <asp:TextBox ID="ctlSystemPassword" runat="server" /></p>
  <p>SystemID: <asp:TextBox ID="ctlSystemID" runat="server" /></p>
  <p>Server: <asp:TextBox ID="ctlServer" runat="server" /></p>
  <p>SourceAddress: <asp:TextBox ID="ctlSourceAddress" runat="server" /></p>
  <p>SystemType: <asp:TextBox ID="ctlSystemType" runat="server" /></p>
  <p>MessageStatus: <asp:TextBox ID="ctlMessageStatus" runat="server" /></p>
  <p><asp:Button ID="ctlSendMessage" runat="server" Text="SendMessage" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label16" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label10" runat="server" /> <asp:Label ID="Label11" runat="server" /></p>
</form>
</body>
</html>
