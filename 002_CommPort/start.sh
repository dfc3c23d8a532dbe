#!/usr/bin/env bash
# Starts 002's example (a SerComm terminal on a form) against a serial stand-in: a socat pty pair
# whose far end echoes every byte back. The example opens port "Com1", which Mono opens as the
# relative file ./Com1: socat makes that link in a work folder, and the example runs there.
# Usage: bash 002_CommPort/start.sh [settings]   (default 9600,n,8,1)
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/002_CommPort/examples/SerCommExample/SerCommExample.vbproj" -nologo -v q
export MONO_IOMAP=all
. "$root/stubs/mono-pty.sh"
work=${TMPDIR:-/tmp}/sercomm-example; mkdir -p "$work"; cd "$work"
socat pty,raw,echo=0,link=Com1 EXEC:cat & echo_pid=$!
trap 'kill $echo_pid 2>/dev/null' EXIT
sleep 0.5
mono "$root/002_CommPort/examples/SerCommExample/bin/Debug/net48/SerCommExample.exe" 1 "${1:-9600,n,8,1}"
