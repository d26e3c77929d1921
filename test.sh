#!/usr/bin/env bash
# Builds everything and runs every test. Exits non-zero on the first failure.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# QUASAREN: the WPF program itself, built for net48 (never started here: no WPF on Linux)
dotnet build src/QUASAREN/QUASAREN.csproj
# QUASAREN: SNMP, model and converter tests on .NET (the program's non-UI files, WPF shims in tests/Quasaren.Tests/Shims)
dotnet test tests/Quasaren.Tests
# Fire Alarm Monitor: the program, then its tests with Mono under Xvfb (evilwm lets the window maximize);
# the NUnit console is copied beside the tests so that Application.StartupPath is their folder
dotnet build src/App.vbproj
dotnet build tests/FireAlarm.Tests/FireAlarm.Tests.vbproj
# stand-in modem lines for the panel stand-in's pty (stubs/ptymodem.c), preloaded into Mono
mkdir -p stubs/bin && cc -shared -fPIC -o stubs/bin/libptymodem.so stubs/ptymodem.c -ldl
export LD_PRELOAD="$PWD/stubs/bin/libptymodem.so"
(cd tests/FireAlarm.Tests/bin/Debug/net48 && timeout 600 xvfb-run -a -s "-screen 0 1280x1024x24" \
  sh -c 'evilwm -fn fixed 2>/dev/null & mono nunit3-console.exe FireAlarm.Tests.dll --inprocess --noresult')
