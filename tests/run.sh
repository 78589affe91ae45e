#!/usr/bin/env bash
# The test command: installs what the build and the tests need (Debian's packages, as root),
# builds, starts the virtual cable with the lamp stand-in, and runs the tests under Xvfb.
set -e
cd "$(dirname "$0")/.."
export DEBIAN_FRONTEND=noninteractive
apt-get update
apt-get install -y --no-install-recommends mono-devel libmono-system-windows-forms4.0-cil xvfb xauth socat gcc libc6-dev
bash stubs/cable.sh
# Xvfb names its display on fd 3 once it is ready.
display=$(mktemp)
Xvfb -displayfd 3 -screen 0 1280x1024x24 3> "$display" > /dev/null 2>&1 &
xvfb=$!
trap 'kill $xvfb; rm -f "$display"' EXIT
for _ in $(seq 100); do [ -s "$display" ] && break; sleep 0.1; done
DISPLAY=:$(cat "$display") LD_PRELOAD=$PWD/stubs/bin/modemlines.so dotnet test tests
