#!/usr/bin/env bash
# Starts 005, the program editor and downloader, under Mono, with the stand-in controller
# (stubs/005-controller) on a pseudo-terminal linked as ./Com7 in a work folder and on
# 127.0.0.1:503 (needs root). The preferences file there points the terminals at Com7 (Port=7)
# and, for TCP, at 127.0.0.1; the program writes its settings back to it on exit. File > Print
# goes to the stand-in printer (stubs/005-printer), which writes the pages to ./printed.ps.
# Usage: bash 005_CyriRioProgrammer/start.sh [-f]   (-f: factory mode)
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/005_CyriRioProgrammer/src/CyriRioProgrammer.vbproj" -nologo -v q
dotnet build "$root/stubs/005-controller/Controller.vbproj" -nologo -v q
export MONO_IOMAP=all
. "$root/stubs/mono-pty.sh"
work=${TMPDIR:-/tmp}/cyririo-programmer; mkdir -p "$work"; cd "$work"
prefs="$work/MDrivPgmmr.ltm"
[ -f "$prefs" ] || printf '[Comm_0]\nPort=7\nTCPAddress=127.0.0.1\n\n[Comm_1]\nPort=7\nTCPAddress=127.0.0.1\n' > "$prefs"
bash "$root/stubs/005-printer/printer.sh" "$work/printed.ps"
mono "$root/stubs/005-controller/bin/Debug/net48/Controller.exe" Com7 503 & device=$!
trap 'kill $device 2>/dev/null' EXIT
for i in $(seq 50); do [ -e Com7 ] && break; sleep 0.1; done
mono "$root/005_CyriRioProgrammer/src/bin/Debug/net48/CyriRioProgrammer.exe" "$@" "$prefs"
