#!/bin/bash
# Builds the program, the stand-ins and the tests, and runs the tests under Xvfb. The tests start
# and stop the stand-ins themselves (as root: /dev/ttyUSB0, port 80, /etc/hosts).
set -e
cd "$(dirname "$0")/../.."
bash stubs/build.sh
export LC_ALL=en_US.ISO-8859-1 LD_PRELOAD=$PWD/stubs/serial_driver.so FONTCONFIG_FILE=$PWD/stubs/fonts.conf
xvfb-run -a dotnet test tests/MWConfigTool.Tests "$@"
