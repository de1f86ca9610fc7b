#!/usr/bin/env bash
# Lays out the toolkit's install root as the programs expect it, with the provider files of Providers/ here, and
# records it as InstallRoot in Mono's registry (HKLM), as the toolkit's installer would. The registry key and the
# name of the default provider file are read from the program that uses them (005's SmppDemo.cs).
# Start: bash stubs/AXmsCtrl/setup.sh [install root, /usr/local/share/sms-toolkit when left out]; as root.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
root=${1:-/usr/local/share/sms-toolkit}
code="$here/../../005_SmppDemo/src/SmppDemo.cs"
key=$(grep -o 'OpenSubKey("[^"]*"' "$code" | sed 's/OpenSubKey("//; s/"$//; s/\\\\/\\/g')
name=$(grep -o '[A-Za-z0-9_-]*\.smpp' "$code")
mkdir -p "$root"
cp -r "$here/Providers" "$root/"
cp "$here/Providers/Sms/Smpp/default.smpp" "$root/Providers/Sms/Smpp/$name"
csharp -e "Microsoft.Win32.Registry.LocalMachine.CreateSubKey(@\"$key\").SetValue(\"InstallRoot\", \"$root\");"
