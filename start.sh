#!/usr/bin/env bash
# Starts the LUME-20R software under Mono with the virtual cable's shim (stubs/modemlines.c)
# preloaded, so that the lamp stand-in's port opens; under Xvfb where there is no display.
set -e
cd "$(dirname "$0")"
dotnet build src -v q -nologo
set --
[ -n "$DISPLAY" ] || set -- xvfb-run -a -s "-screen 0 1280x1024x24"
LD_PRELOAD=$PWD/stubs/bin/modemlines.so exec "$@" mono src/bin/Debug/net48/LUME20Rsoftware.exe
