#!/bin/bash
# Builds the program and starts it from its output folder, under the present DISPLAY or under Xvfb when there is none.
set -e
cd "$(dirname "$0")"
dotnet build src/winAppZENTEDEX.vbproj -nologo -v q
if [ -z "$DISPLAY" ]; then
    exec xvfb-run -a -s "-screen 0 1280x1024x24" "$0" "$@"
fi
export FONTCONFIG_FILE="$PWD/stubs/fonts.conf"
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono winAppZENTEDEX.exe "$@"
