#!/bin/bash
# Stand-in for the measuring car on a USB serial port: socat makes a pty pair, links one end as
# /dev/ttyUSB0 (as root) and the car program (MeasuringCar/) opens the other end.
# Usage: stubs/measuring-car.sh [IMAGEFILE]   (where an uploaded firmware image is written)
# Build first with stubs/build.sh. Runs until stopped (Ctrl+C or SIGTERM).
DIR=$(cd "$(dirname "$0")" && pwd)
CAR_PTY=${CAR_PTY:-/tmp/measuring-car-pty}
IMAGE=${1:-/tmp/measuring-car-firmware.bin}
trap 'kill $SOCAT $CAR 2>/dev/null; wait' EXIT
trap 'exit 0' INT TERM
socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link="$CAR_PTY" &
SOCAT=$!
while [ ! -e "$CAR_PTY" ] || [ ! -e /dev/ttyUSB0 ]; do sleep 0.1; done
mono "$DIR/MeasuringCar/bin/MeasuringCar.exe" "$CAR_PTY" "$IMAGE" &
CAR=$!
wait $CAR
