#!/usr/bin/env bash
# Starts 005, the program editor and downloader, under Mono. Its preferences file lives in
# ~/.config/Example Motion/Motion Control Programmer; its data files (ILOWCOST_*) beside the exe.
# Usage: bash 005_CyriRioProgrammer/start.sh [-f] [preferences file]
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/005_CyriRioProgrammer/src/CyriRioProgrammer.vbproj" -nologo -v q
export MONO_IOMAP=all
. "$root/stubs/mono-pty.sh"
mono "$root/005_CyriRioProgrammer/src/bin/Debug/net48/CyriRioProgrammer.exe" "$@"
