#!/usr/bin/env bash
# Builds the program and its tests, starts the stand-in database and runs the tests under Mono
# (on the display in DISPLAY: without one, run it through xvfb-run -a).
set -euo pipefail
cd "$(dirname "$0")/.."
bash stubs/baza.sh
dotnet build tests/Testy.vbproj -nologo -v q
export LANG=pl_PL.UTF-8
exec mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/Testy.dll
