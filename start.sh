#!/bin/bash
# Builds and starts the program with the stand-ins from stubs/: the measuring car on /dev/ttyUSB0
# and the update server. Needs root (for /dev/ttyUSB0, port 80 and /etc/hosts) and a display.
set -e
cd "$(dirname "$0")"
bash stubs/build.sh
dotnet build src/MWConfigTool.vbproj -v q -nologo
bash stubs/measuring-car.sh &
CAR=$!
bash stubs/update-server.sh > /dev/null 2>&1 &
SERVER=$!
trap 'kill $CAR $SERVER' EXIT
LC_ALL=en_US.ISO-8859-1 LD_PRELOAD=$PWD/stubs/serial_driver.so FONTCONFIG_FILE=$PWD/stubs/fonts.conf mono src/bin/Debug/net48/MWConfigTool.exe
