#!/usr/bin/env bash
# Starts the program with the keyer stand-in on a pseudo-terminal, whose name to type into
# "Available COM Ports" is printed. The stand-in ends when the program exits.
# Usage: bash stubs/start.sh [knob WPM]
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
out=$top/stubs/bin
mkdir -p "$out"
[ -f "$out/modemlines.so" ] || gcc -shared -fPIC -O2 -o "$out/modemlines.so" "$top/stubs/modemlines.c" -ldl
[ -f "$top/stubs/keyer/bin/Debug/net48/keyer.exe" ] || dotnet build "$top/stubs/keyer" -v q -nologo
[ -f "$top/src/bin/Debug/net48/WKDemoVBE.exe" ] || dotnet build "$top/src" -v q -nologo
port=$out/keyer
socat PTY,link="$port",raw,echo=0 EXEC:"mono $top/stubs/keyer/bin/Debug/net48/keyer.exe ${1:-20}" &
keyer=$!
trap 'kill $keyer 2>/dev/null' EXIT
while [ ! -e "$port" ]; do sleep 0.1; done
echo "Keyer stand-in on: $port"
LD_PRELOAD=$out/modemlines.so mono "$top/src/bin/Debug/net48/WKDemoVBE.exe"
