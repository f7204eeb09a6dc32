#!/usr/bin/env bash
# Builds LxTerm, the device stand-in and the pty library, then runs all tests under Xvfb.
# The tests start and stop the device stand-in themselves (stubs/device.sh).
set -euo pipefail
cd "$(dirname "$0")/.."
gcc -shared -fPIC -o stubs/ptymodem.so stubs/ptymodem.c -ldl
dotnet build -v q -nologo stubs/Device
LD_PRELOAD="$PWD/stubs/ptymodem.so" xvfb-run -a dotnet test tests
