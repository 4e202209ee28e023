#!/usr/bin/env bash
# Starts the program with the board stand-in: builds, starts the board in the background, runs the
# program under Mono with the modem-line library preloaded, and stops the board when the window
# closes: the board ends, removing its link, when its standard input (fd 3 here) closes. It runs in
# a session of its own, so that Ctrl+C here reaches only the window.
set -e
cd "$(dirname "$0")"
dotnet build stubs/Host/Host.vbproj -v q -nologo
dotnet build stubs/Board/Board.vbproj -v q -nologo
exec 3> >(exec setsid mono stubs/Board/bin/Debug/net48/Board.exe)
run="env LD_PRELOAD=$PWD/stubs/bin/modemlines.so mono stubs/Host/bin/Debug/net48/Host.exe"
if [ -n "${DISPLAY:-}" ]; then $run; else xvfb-run -a $run; fi
