#!/usr/bin/env bash
# Builds the program and its tests, brings up the stand-ins of stubs/ and runs the tests under
# Xvfb with a window manager, as stubs/start.sh runs the program.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -v q -nologo
export REPORT_FILE="$(mktemp)"
source stubs/up.sh tests/bin/Debug/net48
LOG="$(mktemp)"
xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox & dotnet test tests/Tests.vbproj --no-build --blame-hang-timeout 2m' | tee "$LOG"
sed -n 's/.*Failed: *\([0-9]*\), Passed: *\([0-9]*\),.*/\2 passed, \1 failed/p' "$LOG"
