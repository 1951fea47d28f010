#!/bin/bash
# Builds the stand-ins: the serial driver (serial_driver.so) and the measuring car program.
set -e
DIR=$(cd "$(dirname "$0")" && pwd)
gcc -shared -fPIC -O2 -o "$DIR/serial_driver.so" "$DIR/serial_driver.c" -ldl
dotnet build "$DIR/MeasuringCar/MeasuringCar.vbproj" -v q -nologo
