#!/usr/bin/env bash
# Stand-in for the radio on its serial line (see the README). Makes a pseudo-terminal pair with
# socat: one end at PORT (default /dev/ttyUSB0, a name SerialPort.GetPortNames lists), the other
# printed here, so each CAT command the program sends shows as a line. It also builds
# ptyioctl.so, which the program needs in LD_PRELOAD to open a pseudo-terminal as a serial port.
# Usage: stubs/radio.sh [PORT]
set -u
here=$(cd "$(dirname "$0")" && pwd)
[ "$here/ptyioctl.so" -nt "$here/ptyioctl.c" ] || gcc -shared -fPIC -o "$here/ptyioctl.so" "$here/ptyioctl.c" -ldl || exit 1
port=${1:-/dev/ttyUSB0}
echo "radio on $port: start the program with LD_PRELOAD=$here/ptyioctl.so" >&2
# A pseudo-terminal ends when the program closes the port: a new one takes its name.
while true; do
    socat -u pty,raw,echo=0,link="$port" STDOUT || exit 1
done
