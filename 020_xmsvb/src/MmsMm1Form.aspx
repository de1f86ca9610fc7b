<%@ Page AutoEventWireup="false" CodeBehind="MmsMm1Form.aspx.vb" Inherits="xmsvb.MmsMm1Form" %>
<html>
<head><title>MmsMm1Form</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Devices: <asp:DropDownList ID="ctlDevices" runat="server" /></p>
  <p>PinCode: <asp:TextBox ID="ctlPinCode" runat="server" /></p>
  <p>Recipient: <asp:TextBox ID="ctlRecipient" runat="server" /></p>
  <p>MSG: <asp:TextBox ID="ctlMSG" runat="server" /></p>
  <p>APNPassword: <asp:TextBox ID="ctlAPNPassword" runat="server" /></p>
  <p>APNLogin: <asp:TextBox ID="ctlAPNLogin" runat="server" /></p>
  <p>APN: <asp:TextBox ID="ctlAPN" runat="server" /></p>
  <p>Server: <asp:TextBox ID="ctlServer" runat="server" /></p>
  <p>Attachment: <asp:TextBox ID="ctlAttachment" runat="server" /></p>
  <p>Subject: <asp:TextBox ID="ctlSubject" runat="server" /></p>
  <p>Sender: <asp:TextBox ID="ctlSender" runat="server" /></p>
  <p>Gateway: <asp:TextBox ID="ctlGateway" runat="server" /></p>
  <p><asp:Button ID="ctlSendMessage" runat="server" Text="SendMessage" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Response:<br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label10" runat="server" /> <asp:Label ID="Label15" runat="server" /> <asp:Label ID="Label14" runat="server" /> <asp:Label ID="Label13" runat="server" /> <asp:Label ID="Label12" runat="server" /> <asp:Label ID="Label11" runat="server" /> <asp:Label ID="Label16" runat="server" /></p>
</form>
</body>
</html>
