#!/usr/bin/env bash
# Builds LxTerm and starts it under Mono against the device stand-in.
# Usage: ./start.sh [TYPE] [PORT]; TYPE (device type, default 13) and PORT (default /dev/ttyUSB0)
# go to stubs/device.sh. The device stand-in's log is /tmp/lxterm-device.log.
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/ptymodem.so stubs/ptymodem.c -ldl
dotnet build -v q -nologo src >/dev/null
dotnet build -v q -nologo stubs/Device >/dev/null
bash stubs/device.sh "${1:-13}" "${2:-/dev/ttyUSB0}" > /tmp/lxterm-device.log 2>&1 &
trap 'kill $!' EXIT
while ! grep -q ready /tmp/lxterm-device.log; do sleep 0.2; done
PATH="$PWD/stubs:$PATH" LD_PRELOAD="$PWD/stubs/ptymodem.so" mono src/bin/Debug/net48/LxTerm.exe
