<%@ Page AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="xmsvb._Default" %>
<html>
<head><title>SMS, MMS and pager samples</title></head>
<body>
<form id="form1" runat="server">
  <ul>
    <li><a href="SmsGsmForm.aspx">SMS through a GSM modem</a></li>
    <li><a href="smssmppform.aspx">SMS through an SMPP provider</a></li>
    <li><a href="SMSHTTPForm.aspx">SMS through an HTTP provider</a></li>
    <li><a href="MmsMm1Form.aspx">MMS through a phone (MM1)</a></li>
    <li><a href="MmsMm4Form.aspx">MMS by e-mail (MM4)</a></li>
    <li><a href="MmsMm7Form.aspx">MMS through an MMS centre (MM7)</a></li>
    <li><a href="PagerSnppForm.aspx">Page through an SNPP server</a></li>
  </ul>
</form>
</body>
</html>
