#!/usr/bin/env bash
# The test command: installs what the build and the tests need (Debian's packages, as root),
# builds, starts the virtual cable with the lamp stand-in, and runs the tests under Xvfb.
set -e
cd "$(dirname "$0")/.."
export DEBIAN_FRONTEND=noninteractive
apt-get update
apt-get install -y --no-install-recommends mono-devel libmono-system-windows-forms4.0-cil xvfb xauth socat gcc libc6-dev
bash stubs/cable.sh
LD_PRELOAD=$PWD/stubs/bin/modemlines.so xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests
