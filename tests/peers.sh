#!/usr/bin/env bash
# Starts the peers that the tests talk to, all on 127.0.0.1, and points the host names the programs fix at them.
here=$(cd "$(dirname "$0")" && pwd)
up() { (exec 3<>"/dev/$1/127.0.0.1/$2") 2>/dev/null; }
# Starts a server in the background, holding none of this shell's files open (a caller may wait on them).
daemon() {
  ( for fd in $(ls /proc/$BASHPID/fd); do [ "$fd" -gt 2 ] && eval "exec $fd>&-"; done
    exec setsid "$@" </dev/null >/dev/null 2>&1 ) &
}

for name in www.sockettest.example ntp.timeserver.example; do
  grep -q " $name\$" /etc/hosts || echo "127.0.0.1 $name" >> /etc/hosts
done

# HTTP (006, 021): the test pages
up tcp 80 || daemon python3 -m http.server 80 --bind 127.0.0.1 --directory "$here/www"

# NTP (018): chrony serving its own clock (one the package may have started is replaced)
pkill -x chronyd && sleep 1
printf 'local stratum 10\nallow 127.0.0.1\nbindaddress 127.0.0.1\ncmdport 0\npidfile /tmp/chronyd.pid\n' > /tmp/chrony-tests.conf
daemon chronyd -x -u root -f /tmp/chrony-tests.conf

# DNS (013): BIND, authoritative for the test zones in dns/
pkill -x named && sleep 1
mkdir -p /tmp/named-tests
sed "s|ZONES|$here/dns|" "$here/dns/named.conf" > /tmp/named-tests/named.conf
daemon named -u root -c /tmp/named-tests/named.conf

# TFTP (007): tftpd-hpa serving tftp/
pkill -x in.tftpd
daemon in.tftpd -l -a 127.0.0.1:69 -s "$here/tftp"
sleep 2
