#!/usr/bin/env bash
# Stand-in for the LUME-20R lamp and its serial cable, which are not here: starts a virtual cable
# (a pty pair from socat) whose program end is linked as $LUME_PORT, where the port list shows it,
# and the lamp stand-in (Lamp/) on the other end. The lamp prints what it receives to $LUME_LOG.
# The program and the lamp run with the modem-line shim (modemlines.c) preloaded.
set -e
cd "$(dirname "$0")"
LUME_PORT=/dev/ttyUSB20
LUME_LOG=/tmp/lume-lamp.log
lamp_end=/tmp/lume-lamp-end
mkdir -p bin
gcc -shared -fPIC -o bin/modemlines.so modemlines.c -ldl
dotnet build Lamp -o bin/lamp -v q -nologo
pkill -f "link=$LUME_PORT" || true
pkill -f "Lamp.exe $lamp_end" || true
rm -f "$LUME_PORT" "$lamp_end"
socat "pty,raw,echo=0,link=$LUME_PORT" "pty,raw,echo=0,link=$lamp_end" < /dev/null > /dev/null 2>&1 &
for _ in $(seq 50); do [ -e "$lamp_end" ] && [ -e "$LUME_PORT" ] && break; sleep 0.1; done
: > "$LUME_LOG"
LD_PRELOAD=$PWD/bin/modemlines.so mono bin/lamp/Lamp.exe "$lamp_end" Lamp/lamp.txt < /dev/null >> "$LUME_LOG" 2>&1 &
for _ in $(seq 100); do [ -s "$LUME_LOG" ] && break; sleep 0.1; done
echo "LUME-20R lamp stand-in on $LUME_PORT, printing to $LUME_LOG"
