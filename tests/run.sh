#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests under Xvfb with the
# modem-line library preloaded.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -v q -nologo
xvfb-run -a env LD_PRELOAD="$PWD/stubs/bin/modemlines.so" mono tests/bin/Debug/net48/Tests.exe
