#!/usr/bin/env bash
# Starts the serial configurator under Mono against the stand-in drive (stubs/001-drive): a socat
# pseudo-terminal pair links /dev/ttyUSB10 (the program's side; choose it in the port box or press
# Find Com) to /dev/ttyUSB11, where the stand-in answers. Extra arguments (-f) go to the program.
set -e
cd "$(dirname "$0")/.."
dotnet build 001_prjTelvifenLMDxP/src/prjTelvifenLMDxP.vbproj -nologo -v q
dotnet build stubs/001-drive/Drive.vbproj -nologo -v q
export MONO_IOMAP=all
. stubs/mono-pty.sh
socat pty,raw,echo=0,link=/dev/ttyUSB10 pty,raw,echo=0,link=/dev/ttyUSB11 &
socat_pid=$!
trap 'kill $drive_pid $socat_pid 2>/dev/null' EXIT
while [ ! -e /dev/ttyUSB11 ]; do sleep 0.1; done
mono stubs/001-drive/bin/Debug/net48/Drive.exe /dev/ttyUSB11 &
drive_pid=$!
mono 001_prjTelvifenLMDxP/src/bin/Debug/net48/prjTelvifenLMDxP.exe "$@"
