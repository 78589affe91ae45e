#!/usr/bin/env bash
# The test command: installs what the build and the tests need (Debian's packages, as root),
# builds, starts the virtual cable with the lamp stand-in, and runs the tests under Xvfb.
set -e
cd "$(dirname "$0")/.."
export DEBIAN_FRONTEND=noninteractive
apt-get update
apt-get install -y --no-install-recommends mono-devel libmono-system-windows-forms4.0-cil xvfb xauth socat gcc libc6-dev
bash stubs/cable.sh
# Mono's first XOpenDisplay now and then fails on a ready Xvfb ("Could not open display", about
# one run in forty here); such a run is repeated once.
log=$(mktemp)
run_tests() {
    LD_PRELOAD=$PWD/stubs/bin/modemlines.so xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests 2>&1 | tee "$log"
    return "${PIPESTATUS[0]}"
}
run_tests || { grep -q "Could not open display" "$log" && run_tests; }
