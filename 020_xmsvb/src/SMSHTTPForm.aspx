<%@ Page AutoEventWireup="false" CodeBehind="SMSHTTPForm.aspx.vb" Inherits="xmsvb.SmsHttpForm" %>
<html>
<head><title>SMSHTTPForm</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>TemplateText: <asp:TextBox ID="ctlTemplateText" runat="server" /></p>
  <p>MSG: <asp:TextBox ID="ctlMSG" runat="server" /></p>
  <p>Recipient: <asp:TextBox ID="ctlRecipient" runat="server" /></p>
  <p><asp:CheckBox ID="ctlUnicode" runat="server" Text="Unicode" /></p>
  <p>Sender: <asp:TextBox ID="ctlSender" runat="server" /></p>
  <p>ErrorResponse: <asp:TextBox ID="ctlErrorResponse" runat="server" /></p>
  <p>SuccessResponse: <asp:TextBox ID="ctlSuccessResponse" runat="server" /></p>
  <p>TemplateUnicode: <asp:TextBox ID="ctlTemplateUnicode" runat="server" /></p>
  <p>ServerPort: <asp:TextBox ID="ctlServerPort" runat="server" /></p>
  <p>Server: <asp:TextBox ID="ctlServer" runat="server" /></p>
  <p><asp:Button ID="ctlSendMessage" runat="server" Text="SendMessage" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Response:<br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label12" runat="server" /> <asp:Label ID="Label11" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label10" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label16" runat="server" /></p>
</form>
</body>
</html>
