#!/bin/sh
# STAND-IN: a serial port of this machine, joined to the camera stand-in.
# A pseudo-terminal, named by a link such as /dev/ttyUSB9 (a name Mono lists as a serial port),
# carries the bytes to and from the camera stand-in's TCP port. The modem lines and parity of a
# real port are played by ptyserial.so, built here from ptyserial.c when needed; the program must
# run with it preloaded (the line printed below).
# Start the camera stand-in first, then: stubs/serial/start-serial.sh DEVICE PORT
# (e.g. stubs/serial/start-serial.sh /dev/ttyUSB9 4001).
# socat runs in the foreground (this script becomes socat) and ends with the camera stand-in.
set -e

Dir=$(cd "$(dirname "$0")" && pwd)
Device=${1:?usage: start-serial.sh device port}
Port=${2:?usage: start-serial.sh device port}

if [ ! -f "$Dir/bin/ptyserial.so" ] || [ "$Dir/ptyserial.c" -nt "$Dir/bin/ptyserial.so" ]; then
    mkdir -p "$Dir/bin"
    gcc -shared -fPIC -Wall -o "$Dir/bin/ptyserial.so" "$Dir/ptyserial.c" -ldl
fi

echo "Serial port $Device joined to 127.0.0.1:$Port; run the program with LD_PRELOAD=$Dir/bin/ptyserial.so"
exec socat pty,raw,echo=0,link="$Device" tcp:127.0.0.1:"$Port"
