#!/usr/bin/env bash
# Builds everything and runs every test. Exits non-zero on the first failure.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# QUASAREN: the WPF program itself, built for net48 (never started here: no WPF on Linux)
dotnet build src/QUASAREN/QUASAREN.csproj
# QUASAREN: SNMP, model and converter tests on .NET (the program's non-UI files, WPF shims in tests/Quasaren.Tests/Shims)
dotnet test tests/Quasaren.Tests
