#!/usr/bin/env bash
# Starts the program against the balance stand-in: builds both, joins them by a socat pty pair
# (/dev/ttyS80 is the program's end), runs the balance stand-in in this terminal and the program on
# $DISPLAY. Lines typed here are the balance's output; the commands it receives are printed.
# When the program ends, the others end.
set -eu
cd "$(dirname "$0")/.."
dotnet build src/WindowsApplication1.vbproj --nologo -v q
dotnet build stubs/Balance/Balance.vbproj --nologo -v q
balance_end=$(mktemp -u)
socat pty,raw,echo=0,link=/dev/ttyS80,min=0,time=1 pty,raw,echo=0,link="$balance_end" &
socat_pid=$!
while [ ! -e "$balance_end" ] || [ ! -e /dev/ttyS80 ]; do sleep 0.1; done
mono stubs/Balance/bin/Debug/net48/Balance.exe "$balance_end" <&0 &
balance_pid=$!
mono src/bin/Debug/net48/WindowsApplication1.exe || true
kill "$balance_pid" "$socat_pid"
