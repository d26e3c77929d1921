#!/usr/bin/env bash
# Starts the Fire Alarm Monitor with Mono: builds it, then runs it on $DISPLAY if set, else under Xvfb
# (with the evilwm window manager, so the window can be maximized).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build src/App.vbproj -nologo -v q
# Stand-in modem lines, so that Mono can open the panel stand-in's pty as a serial port (stubs/ptymodem.c)
mkdir -p stubs/bin && cc -shared -fPIC -o stubs/bin/libptymodem.so stubs/ptymodem.c -ldl
export LD_PRELOAD="$PWD/stubs/bin/libptymodem.so"
cd src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then
  exec mono App.exe
fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'evilwm -fn fixed 2>/dev/null & exec mono App.exe'
