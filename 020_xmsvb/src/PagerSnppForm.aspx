<%@ Page AutoEventWireup="false" CodeBehind="PagerSnppForm.aspx.vb" Inherits="xmsvb.PagerSnppForm" %>
<html>
<head><title>PagerSnppForm</title></head>
<body>
<form id="Form1" runat="server">
  <p><asp:Label ID="ctlInfo" runat="server" /></p>
  <p>Port: <asp:TextBox ID="ctlPort" runat="server" /></p>
  <p>PagerID: <asp:TextBox ID="ctlPagerID" runat="server" /></p>
  <p>Message: <asp:TextBox ID="ctlMessage" runat="server" /></p>
  <p>Server: <asp:DropDownList ID="ctlServer" runat="server" /></p>
  <p><asp:Button ID="ctlSendMessage" runat="server" Text="SendMessage" /></p>
  <p>Result: <asp:TextBox ID="ctlResult" runat="server" /></p>
  <p>Response:<br /><asp:TextBox ID="ctlResponse" runat="server" TextMode="MultiLine" Rows="10" Columns="80" /></p>
  <p><asp:Label ID="Label3" runat="server" /> <asp:Label ID="Label2" runat="server" /> <asp:Label ID="Label9" runat="server" /> <asp:Label ID="Label6" runat="server" /> <asp:Label ID="Label7" runat="server" /> <asp:Label ID="Label1" runat="server" /> <asp:Label ID="Label4" runat="server" /> <asp:Label ID="Label16" runat="server" /></p>
</form>
</body>
</html>
