#!/bin/sh
# Builds the program and starts it on this machine with the stand-ins of stubs/: the camera
# stand-in on 127.0.0.1:4001 (address 1), the serial port /dev/ttyUSB9 joined to it, the IP
# encoder at 127.0.0.1 whose serial port is joined to it too, and the USB adapters named in
# CAMSET_USB_ADAPTERS (none unless set, e.g. CAMSET_USB_ADAPTERS=127.0.0.1:4001). CAMERA_ALARMS
# gives the camera's alarm inputs that are on, as a number (bit 0 for input 1; 0 when unset). Runs
# under Xvfb when there is no display. The stand-ins stop when the program ends.
set -e
cd "$(dirname "$0")/.."
Root=$(pwd)
Port=${CAMERA_PORT:-4001}
Serial=${SERIAL_PORT:-/dev/ttyUSB9}

dotnet build src/UniversalCamset.vbproj -nologo -v q
dotnet build stubs/CameraStandIn/CameraStandIn.vbproj -nologo -v q

Log=$(mktemp /tmp/camera-XXXX.log)
mono stubs/CameraStandIn/bin/Debug/net48/CameraStandIn.exe "$Port" 1 "${CAMERA_ALARMS:-0}" > "$Log" 2>&1 &
Camera=$!
sleep 2
stubs/serial/start-serial.sh "$Serial" "$Port" &
Link=$!
trap 'kill $Link $Camera 2>/dev/null' EXIT INT TERM
while [ ! -e "$Serial" ]; do sleep 0.2; done
echo "Camera stand-in log: $Log"

export CAMSET_ENCODERS=127.0.0.1 CAMSET_ENCODER_SERIAL=127.0.0.1:$Port
export LANG=en_US.ISO-8859-1 LC_ALL=en_US.ISO-8859-1 MONO_IOMAP=all
cd src/bin/Debug/net48
if [ -n "$DISPLAY" ]; then
    env LD_PRELOAD="$Root/stubs/serial/bin/ptyserial.so" mono UniversalCamset.exe
else
    xvfb-run -a -s "-screen 0 1024x768x24" env LD_PRELOAD="$Root/stubs/serial/bin/ptyserial.so" mono UniversalCamset.exe
fi
