#!/usr/bin/env bash
# Stand-in printer for 005's File > Print (a printer is a device, so it is not rebuilt): Debian's
# CUPS scheduler with one PostScript queue, StandIn (StandIn.ppd beside this file), made the
# default printer, that writes each job to a file instead of a device. Starts cupsd (root) unless
# one runs, with FileDevice allowed; the queue then points at the file given.
# Needs the Debian packages cups-daemon, cups-client and cups-core-drivers (its pstops filter).
# Usage: bash stubs/005-printer/printer.sh FILE
set -eu
here=$(cd "$(dirname "$0")" && pwd)
out=$(realpath -m "$1")
mkdir -p "$(dirname "$out")"
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    conf=${TMPDIR:-/tmp}/cyririo-printer.conf
    { grep -v '^#' /etc/cups/cups-files.conf; echo 'FileDevice Yes'; } > "$conf"
    mkdir -p /run/cups
    /usr/sbin/cupsd -s "$conf" </dev/null >/dev/null 2>&1
    for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
fi
lpadmin -p StandIn -E -v "file://$out" -P "$here/StandIn.ppd" 2>/dev/null
lpadmin -d StandIn
