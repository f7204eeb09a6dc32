#!/usr/bin/env bash
# Starts the device stand-in (stubs/Device) on a virtual serial line: socat makes a null-modem
# pair whose program end is linked at PORT, where LxTerm's COM list finds it.
# Usage: stubs/device.sh [TYPE] [PORT]; TYPE defaults to 13, PORT to /dev/ttyUSB0. Runs until killed.
type=${1:-13}
port=${2:-/dev/ttyUSB0}
stubs=$(cd "$(dirname "$0")" && pwd)
end=/tmp/lxterm-device${port//\//_}
socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$end" &
pids=$!
trap 'kill $pids 2>/dev/null' EXIT
while [ ! -e "$end" ] || [ ! -e "$port" ]; do sleep 0.1; done
LD_PRELOAD="$stubs/ptymodem.so" mono "$stubs/Device/bin/Debug/net48/Device.exe" "$end" "$type" &
pids="$pids $!"
wait
