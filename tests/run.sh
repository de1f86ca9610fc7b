#!/usr/bin/env bash
# Builds everything and runs all tests on a clean machine: installs what is missing, starts the peers.
set -euo pipefail
cd "$(dirname "$0")/.."
export DEBIAN_FRONTEND=noninteractive MONO_IOMAP=all
need="mono-complete xvfb chrony bind9 tftpd-hpa python3-pyftpdlib openssh-server rsh-redone-server openbsd-inetd inetutils-telnetd snmpd snmptrapd libsnmp-base freeradius geoip-bin geoip-database python3-aiosmtpd dovecot-pop3d socat"
dpkg -s $need >/dev/null 2>&1 || { apt-get update -qq && apt-get install -y -qq $need >/dev/null; }
dotnet build All.slnx
bash stubs/AXmsCtrl/setup.sh
bash tests/peers.sh
xvfb-run -a dotnet test All.slnx --no-build "$@"
