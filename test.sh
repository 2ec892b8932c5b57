#!/bin/bash
# Installs what the build and the tests need, builds the program and its tests, and runs the tests under Xvfb.
set -e
cd "$(dirname "$0")"
SUDO=""; [ "$(id -u)" = 0 ] || SUDO=sudo
need=""
for p in mono-devel libmono-system-windows-forms4.0-cil xvfb xauth fonts-ipafont-gothic fonts-vlgothic libx11-dev cups printer-driver-cups-pdf; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    $SUDO apt-get update -qq
    $SUDO env DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need
fi
# The print tests need a printer: cups-pdf's queue, the default one (a printed page lands as a PDF).
lpstat -r | grep -q "scheduler is running" || $SUDO cupsd
for i in $(seq 50); do lpstat -r | grep -q "scheduler is running" && break; sleep 0.2; done
lpstat -p PDF >/dev/null 2>&1 || $SUDO lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpstat -d | grep -q PDF || $SUDO lpadmin -d PDF
dotnet build tests/winAppZENTEDEX.Tests.vbproj -nologo -v q
# The stand-in controller, started by the tests (tests/ControllerTests.vb), and the shim that lets Mono open its pty.
dotnet build stubs/controller/Controller.vbproj -nologo -v q
mkdir -p stubs/bin && gcc -shared -fPIC -O2 -o stubs/bin/libptyshim.so stubs/ptyshim.c -ldl
runner="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
# The program keeps its settings under $HOME/Ini: the tests get a home of their own.
export HOME="$(mktemp -d)" MONO_IOMAP=all FONTCONFIG_FILE="$PWD/stubs/fonts.conf"
timeout 1800 xvfb-run -a -s "-screen 0 1280x1024x24" env LD_PRELOAD="$PWD/stubs/bin/libptyshim.so" mono "$runner" tests/bin/Debug/net48/winAppZENTEDEX.Tests.dll -noshadow -noappdomain "$@"
