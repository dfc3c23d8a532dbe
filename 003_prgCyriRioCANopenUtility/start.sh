#!/usr/bin/env bash
# Starts 003 (the CANopen utility) on its LIGHT panel. The build also builds the stand-in for the
# CAN adapter's driver DLL (stubs/003-pcan, a loopback bus with one CANopen drive, node 41h at
# 1 Mbit/s) and copies it beside the exe, where the exe.config's dllmap finds it.
# Usage: bash 003_prgCyriRioCANopenUtility/start.sh
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/003_prgCyriRioCANopenUtility/src/prgCyriRioCANopenUtility.vbproj" -nologo -v q
export MONO_IOMAP=all
mono "$root/003_prgCyriRioCANopenUtility/src/bin/Debug/net48/prgCyriRioCANopenUtility.exe"
