<%@ Page AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="activesocketvb._Default" %>
<html>
<head><title>Samples</title></head>
<body>
<ul>
  <li><a href="RSh.aspx">RSH remote command</a></li>
  <li><a href="ssh.aspx">SSH remote command</a></li>
  <li><a href="telnet.aspx">Telnet session</a></li>
  <li><a href="dns.aspx">DNS lookup</a></li>
  <li><a href="ftp.aspx">FTP login</a></li>
  <li><a href="http.aspx">HTTP GET</a></li>
  <li><a href="ApplicationNote34.aspx">HTTP POST</a></li>
  <li><a href="ApplicationNote32.aspx">ICMP ping</a></li>
  <li><a href="IPtoCountry.aspx">IP to country</a></li>
  <li><a href="msn.aspx">Messenger message</a></li>
  <li><a href="Ntp.aspx">NTP time</a></li>
  <li><a href="scp.aspx">SCP download</a></li>
  <li><a href="sftp.aspx">SFTP download</a></li>
  <li><a href="snmp.aspx">SNMP Get and GetNext</a></li>
  <li><a href="snmptrap.aspx">SNMP trap</a></li>
  <li><a href="tftp.aspx">TFTP download</a></li>
  <li><a href="wakeonlan.aspx">Wake-on-LAN</a></li>
</ul>
</body>
</html>
