<%@ Page AutoEventWireup="true" CodeBehind="Default.aspx.cs" Inherits="activesocketcsharp._Default" %>
<html>
<head><title>Samples</title></head>
<body>
<ul>
  <li><a href="Page.aspx">RSH remote command</a></li>
  <li><a href="ssh.aspx">SSH remote command</a></li>
  <li><a href="telnet.aspx">Telnet session</a></li>
  <li><a href="dns.aspx">DNS lookup</a></li>
  <li><a href="FTP.aspx">FTP login</a></li>
  <li><a href="http.aspx">HTTP GET</a></li>
  <li><a href="HttpPost.aspx">HTTP POST</a></li>
  <li><a href="Icmp.aspx">ICMP ping</a></li>
  <li><a href="IpToCountry.aspx">IP to country</a></li>
  <li><a href="MSN.aspx">Messenger message</a></li>
  <li><a href="ntp.aspx">NTP time</a></li>
  <li><a href="Scp.aspx">SCP download</a></li>
  <li><a href="SFtp.aspx">SFTP download</a></li>
  <li><a href="snmp.aspx">SNMP Get and GetNext</a></li>
  <li><a href="SnmpTrap.aspx">SNMP trap</a></li>
  <li><a href="TFTP.aspx">TFTP download</a></li>
  <li><a href="wakeonlan.aspx">Wake-on-LAN</a></li>
</ul>
</body>
</html>
