#!/usr/bin/env bash
# Starts the gateway stand-in on /dev/ttyUSB0 and then the program, with the modem-line shim that
# lets Mono open the stand-in's port. Build first with the README's test command.
# Usage: bash stubs/start.sh [node ID, 5 by default] [image file, node.bin by default]
set -eu
cd "$(dirname "$0")/.."
mono stubs/gateway/bin/Debug/net48/Gateway.exe "${1:-5}" "${2:-node.bin}" &
gateway=$!
trap 'kill $gateway' EXIT
sleep 1
LD_PRELOAD="$PWD/stubs/modemshim/modemshim.so" mono src/bin/Debug/net48/WirelessHexProgrammer.exe
