<%@ Page AutoEventWireup="false" CodeBehind="SmsGsmForm.aspx.vb" Inherits="xmsvb.SmsGsmForm" %>
<html>
<head><title>SmsGsmForm</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>DeviceSpeed: <asp:DropDownList ID="ctlDeviceSpeed" runat="server" /></p>
  <p>Devices: <asp:DropDownList ID="ctlDevices" runat="server" /></p>
  <p>PinCode: <asp:TextBox ID="ctlPinCode" runat="server" /></p>
  <p>MSG: <asp:TextBox ID="ctlMSG" runat="server" /></p>
  <p>Recipient: <asp:TextBox ID="ctlRecipient" runat="server" /></p>
  <p><asp:CheckBox ID="ctlUnicode" runat="server" Text="Unicode" /></p>
  <p><asp:Button ID="ctlSendMessage" runat="server" Text="SendMessage" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p><asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="Default.aspx" Text="Back to the samples" /></p>
  <p><asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label5" runat="server" /> <asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label8" runat="server" /> <asp:Label ID="Label16" runat="server" /></p>
</form>
</body>
</html>
