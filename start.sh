#!/bin/bash
# Builds the program, the stand-in controller and the pty shim, starts the stand-in controller (stubs/controller, its
# log in /tmp/zentedex-controller.log) and then the program from its output folder, with the shim preloaded, under the
# present DISPLAY or under Xvfb when there is none. CONTROLLER_PORT and CONTROLLER_SCALE set the stand-in's device path
# (default /dev/ttyUSB0) and time scale (default 1: program seconds per real second).
set -e
cd "$(dirname "$0")"
dotnet build src/winAppZENTEDEX.vbproj -nologo -v q
dotnet build stubs/controller/Controller.vbproj -nologo -v q
mkdir -p stubs/bin && gcc -shared -fPIC -O2 -o stubs/bin/libptyshim.so stubs/ptyshim.c -ldl
if [ -z "$DISPLAY" ]; then
    exec xvfb-run -a -s "-screen 0 1280x1024x24" bash "$(basename "$0")" "$@"
fi
export FONTCONFIG_FILE="$PWD/stubs/fonts.conf"
port="${CONTROLLER_PORT:-/dev/ttyUSB0}"
[ -L "$port" ] && [ ! -e "$port" ] && rm -f "$port"
mono stubs/controller/bin/Debug/net48/Controller.exe --port "$port" --scale "${CONTROLLER_SCALE:-1}" >/tmp/zentedex-controller.log 2>&1 &
controller=$!
trap 'kill $controller' EXIT
# The program lists the serial ports when it starts: wait for the stand-in's link.
for i in $(seq 50); do [ -L "$port" ] && break; sleep 0.2; done
shim="$PWD/stubs/bin/libptyshim.so"
cd src/bin/Debug/net48
LD_PRELOAD="$shim" MONO_IOMAP=all mono winAppZENTEDEX.exe "$@"
