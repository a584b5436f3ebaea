#!/usr/bin/env bash
# Builds the program and its tests, starts the stand-in database and runs the tests under Mono
# (on the display in DISPLAY: without one, run it through
# xvfb-run -a -s "-screen 0 1280x1024x24 -noreset", as the README does).
set -euo pipefail
cd "$(dirname "$0")/.."
bash stubs/baza.sh
dotnet build tests/Testy.vbproj -nologo -v q
export LANG=pl_PL.UTF-8
log=$(mktemp)
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/Testy.dll >"$log" 2>&1 &
runner=$!
tail -n +1 -f --pid=$runner "$log" &
# Mono can hang unloading the tests' application domain after the summary, when its timer thread
# meets the unload: a runner still there 20 s after the summary is stopped, and the summary decides.
until ! kill -0 $runner 2>/dev/null || grep -q "Total:" "$log"; do sleep 1; done
for i in $(seq 20); do kill -0 $runner 2>/dev/null && sleep 1; done
if kill -0 $runner 2>/dev/null; then kill -9 $runner; grep -q "Errors: 0, Failed: 0," "$log" && wynik=0 || wynik=1; fi
wait $runner || wynik=${wynik:-$?}
wait
exit ${wynik:-0}
