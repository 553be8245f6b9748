#!/usr/bin/env bash
# Installs what the build and the tests need, builds the program, the stand-ins and the tests, and
# runs the tests under Mono with a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v gcc >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth gcc
fi
gcc -shared -fPIC -O2 -Wall -o stubs/modemshim/modemshim.so stubs/modemshim/modemshim.c -ldl
dotnet build tests/WirelessHexProgrammer.Tests
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
LD_PRELOAD="$PWD/stubs/modemshim/modemshim.so" xvfb-run -a mono "$runner" \
    tests/WirelessHexProgrammer.Tests/bin/Debug/net48/WirelessHexProgrammer.Tests.dll -noappdomain -parallel none
