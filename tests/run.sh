#!/usr/bin/env bash
# Installs what is missing, builds the modem-line shim, then builds and runs the tests under Xvfb
# with the shim loaded.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
if ! dpkg -s mono-complete xvfb xauth socat >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth socat
fi
mkdir -p "$top/stubs/bin"
gcc -shared -fPIC -O2 -o "$top/stubs/bin/modemlines.so" "$top/stubs/modemlines.c" -ldl
LD_PRELOAD=$top/stubs/bin/modemlines.so xvfb-run -a dotnet test "$top/tests/WKDemoVBE.Tests"
