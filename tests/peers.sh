#!/usr/bin/env bash
# Starts the peers that the tests talk to, all on 127.0.0.1, and points the host names the programs fix at them.
here=$(cd "$(dirname "$0")" && pwd)
up() { (exec 3<>"/dev/$1/127.0.0.1/$2") 2>/dev/null; }
# Ends a server of that name that runs (its package may have started one), waiting until it has gone.
stop() { pkill -x "$1" && while pgrep -x "$1" >/dev/null; do sleep 0.2; done; true; }
# Starts a server in the background, holding none of this shell's files open (a caller may wait on them).
daemon() {
  ( for fd in $(ls /proc/$BASHPID/fd); do [ "$fd" -gt 2 ] && eval "exec $fd>&-"; done
    exec setsid "$@" </dev/null >/dev/null 2>&1 ) &
}

for name in www.sockettest.example ntp.timeserver.example ftp.sample-host.example snpp.pageallcom.com; do
  grep -q " $name\$" /etc/hosts || echo "127.0.0.1 $name" >> /etc/hosts
done

# HTTP (006, 021, the web pages): the test pages, and cgi-bin/echo.sh that answers a POST with what was posted
up tcp 80 || daemon python3 -m http.server 80 --cgi --bind 127.0.0.1 --directory "$here/www"

# NTP (018): chrony serving its own clock (one the package may have started is replaced)
stop chronyd
printf 'local stratum 10\nallow 127.0.0.1\nbindaddress 127.0.0.1\ncmdport 0\npidfile /tmp/chronyd.pid\n' > /tmp/chrony-tests.conf
daemon chronyd -x -u root -f /tmp/chrony-tests.conf

# DNS (013): BIND, authoritative for the test zones in dns/
stop named
mkdir -p /tmp/named-tests
sed "s|ZONES|$here/dns|" "$here/dns/named.conf" > /tmp/named-tests/named.conf
daemon named -u root -c /tmp/named-tests/named.conf

# TFTP (007): tftpd-hpa serving tftp/
stop in.tftpd
daemon in.tftpd -l -a 127.0.0.1:69 -s "$here/tftp"

# FTP (019): pyftpdlib serving ftp/ to anonymous users
up tcp 21 || daemon /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -d "$here/ftp"

# SSH (015) and rsh, telnet (the web pages): user sshtest with a password and a key; sshd on 127.0.0.1:22;
# rshd (514) and telnetd (23) through inetd
id sshtest >/dev/null 2>&1 || useradd -m -s /bin/sh sshtest
echo 'sshtest:Secret-123' | chpasswd
mkdir -p /tmp/sshd-tests /run/sshd
cd /tmp/sshd-tests
[ -f host_key ] || ssh-keygen -q -t ed25519 -N '' -f host_key
[ -f client_key ] || ssh-keygen -q -t rsa -b 2048 -m PEM -N '' -f client_key
install -d -o sshtest -m 700 /home/sshtest/.ssh
install -o sshtest -m 600 client_key.pub /home/sshtest/.ssh/authorized_keys
printf 'localhost root\n127.0.0.1 root\n' | install -o sshtest -m 600 /dev/stdin /home/sshtest/.rhosts
printf 'ListenAddress 127.0.0.1\nHostKey /tmp/sshd-tests/host_key\nPidFile /tmp/sshd-tests/sshd.pid\nPasswordAuthentication yes\nKbdInteractiveAuthentication no\nUsePAM yes\nSubsystem sftp internal-sftp\n' > sshd_config
up tcp 22 || daemon /usr/sbin/sshd -f /tmp/sshd-tests/sshd_config
mkdir -p ~/.ssh && touch ~/.ssh/known_hosts
grep -q "^127.0.0.1 $(cut -d' ' -f1,2 host_key.pub)" ~/.ssh/known_hosts || echo "127.0.0.1 $(cut -d' ' -f1,2 host_key.pub)" >> ~/.ssh/known_hosts
printf '127.0.0.1:shell stream tcp nowait root /usr/sbin/in.rshd in.rshd\n127.0.0.1:telnet stream tcp nowait root /usr/sbin/telnetd telnetd\n' > inetd.conf
stop inetd
daemon /usr/sbin/inetd /tmp/sshd-tests/inetd.conf
cd "$here"

# SNMP (022, 012): snmpd on 127.0.0.1:161 (community public, the system group only); snmptrapd on 162 logging traps
mkdir -p /tmp/snmp-tests
printf 'agentAddress udp:127.0.0.1:161\nview systemview included .1.3.6.1.2.1.1\nrocommunity public 127.0.0.1 -V systemview\n' > /tmp/snmp-tests/snmpd.conf
echo "disableAuthorization yes" > /tmp/snmp-tests/snmptrapd.conf
touch /tmp/snmp-tests/traps.log
stop snmpd; stop snmptrapd
daemon snmpd -C -c /tmp/snmp-tests/snmpd.conf -Lf /tmp/snmp-tests/snmpd.log -p /tmp/snmp-tests/snmpd.pid
daemon snmptrapd -C -c /tmp/snmp-tests/snmptrapd.conf -m "" -n -On -Lf /tmp/snmp-tests/traps.log -p /tmp/snmp-tests/snmptrapd.pid udp:127.0.0.1:162

# RADIUS (004): freeradius on 127.0.0.1, client localhost with secret testing123, user radtest / Radius-Pass
stop freeradius
rm -rf /tmp/radius-tests && mkdir -p /tmp/radius-tests && cp -a /etc/freeradius/3.0 /tmp/radius-tests/raddb
echo 'radtest Cleartext-Password := "Radius-Pass"' >> /tmp/radius-tests/raddb/mods-config/files/authorize
sed -i 's/^\(\s*\)ipaddr = \*/\1ipaddr = 127.0.0.1/; s/^\(\s*\)ipv6addr = ::$/\1ipv6addr = ::1/' /tmp/radius-tests/raddb/sites-enabled/default
daemon freeradius -d /tmp/radius-tests/raddb -l /tmp/radius-tests/radius.log

# Messenger (008): the stand-in of stubs/MsnServer (built first) on 127.0.0.1:1863
mkdir -p /tmp/msn-tests && touch /tmp/msn-tests/received.txt
up tcp 1863 || daemon mono "$here/../stubs/MsnServer/bin/Debug/net48/MsnServer.exe" 1863 "$here/msn/accounts.txt" /tmp/msn-tests/received.txt

# SMTP (024): aiosmtpd on 127.0.0.1:25 keeping what it receives; POP3 (023): dovecot with the mailbox of mail/
mkdir -p /tmp/mail-tests
up tcp 25 || { rm -rf /tmp/mail-tests/smtp; daemon /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox /tmp/mail-tests/smtp; }
id mailtest >/dev/null 2>&1 || useradd -m -s /usr/sbin/nologin mailtest
echo "mailtest:{PLAIN}Pop-Pass" > /tmp/mail-tests/users
rm -rf /tmp/mail-tests/home && mkdir -p /tmp/mail-tests/home/mailtest/Maildir/new /tmp/mail-tests/home/mailtest/Maildir/cur /tmp/mail-tests/home/mailtest/Maildir/tmp
for f in 1 2; do cp "$here/mail/$f.eml" "/tmp/mail-tests/home/mailtest/Maildir/new/$f.test"; done
chown -R mailtest:mailtest /tmp/mail-tests/home
stop dovecot
daemon dovecot -c "$here/mail/dovecot.conf"

# SMPP (005): the SMSC stand-in of stubs/SmscServer on 127.0.0.1:2775
mkdir -p /tmp/smpp-tests && touch /tmp/smpp-tests/submitted.txt
up tcp 2775 || daemon mono "$here/../stubs/SmscServer/bin/Debug/net48/SmscServer.exe" 2775 "$here/smsc/accounts.txt" /tmp/smpp-tests/submitted.txt

# The 020 site: the HTTP SMS gateway (www/cgi-bin/sendsms.sh), a GSM modem stand-in on the device /dev/ttyGSM0
# (PIN 1234), the SNPP server stand-in on 444 (the site's default server name points here) and the MMS centre
# stand-in on 8081 for MM1 and MM7; MM4 goes to aiosmtpd
mkdir -p /tmp/sms-tests /tmp/gsm-tests && touch /tmp/sms-tests/http.txt /tmp/sms-tests/pages.txt /tmp/sms-tests/mmsc.txt
chmod 666 /tmp/sms-tests/http.txt      # the CGI script runs as nobody
# (and a second one, /dev/ttyGSM1 with its state in /tmp/gsm-tests1, for the tests of 011 that run at the same time)
pkill -x socat
for n in 0 1; do
  state=/tmp/gsm-tests${n#0}
  mkdir -p $state && rm -f $state/unlocked
  daemon socat PTY,link=/dev/ttyGSM$n,raw,echo=0,ignoreeof EXEC:"mono $here/../stubs/GsmModem/bin/Debug/net48/GsmModem.exe 1234 $state"
done
up tcp 444 || daemon mono "$here/../stubs/SnppServer/bin/Debug/net48/SnppServer.exe" 444 /tmp/sms-tests/pages.txt
up tcp 8081 || daemon mono "$here/../stubs/MmscServer/bin/Debug/net48/MmscServer.exe" 8081 /tmp/sms-tests/mmsc.txt
sleep 2
