#!/usr/bin/env bash
# Lays out the toolkit's install root as the programs expect it, with Providers/ and Utilities/ of this folder, and
# records it as InstallRoot in Mono's registry (HKLM), as the toolkit's installer would. The registry keys and the
# names of the default provider files and of the demo account file are read from the programs that use them.
# Start: bash stubs/AXmsCtrl/setup.sh [install root, /usr/local/share/sms-toolkit when left out]; as root.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
root=${1:-/usr/local/share/sms-toolkit}
code=$(cd "$here/../.." && ls 005_SmppDemo/src/*.cs 011_Demo/src/*.vb 020_xmsvb/src/*.vb)
cd "$here/../.."
mkdir -p "$root"
cp -r "$here/Providers" "$here/Utilities" "$root/"
for kind in smpp http; do
  for name in $(grep -ohE "[A-Za-z0-9_-]+\\.$kind\\b" $code | sort -u); do
    cp "$here/Providers/Sms/${kind^}/default.$kind" "$root/Providers/Sms/${kind^}/$name"
  done
done
for name in $(grep -ohE '[A-Za-z0-9_-]+-labs\.txt' $code | sort -u); do
  cp "$here/Utilities/labs.txt" "$root/Utilities/$name"
done
grep -ohE 'OpenSubKey\("Software[^"]*SMS and MMS Toolkit"' $code | sed 's/OpenSubKey("//; s/"$//; s/\\\\/\\/g' | sort -u |
while read -r key; do
  csharp -e "Microsoft.Win32.Registry.LocalMachine.CreateSubKey(@\"$key\").SetValue(\"InstallRoot\", \"$root\");"
done
