#!/usr/bin/env bash
# Builds and starts the program with the stand-ins of this folder; its arguments go to App.exe
# (/debug). Without a desktop it runs under Xvfb, with a window manager: Mono raises a form's
# Activated event only through one.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build src/App.vbproj -v q -nologo
source stubs/up.sh src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then
  mono src/bin/Debug/net48/App.exe "$@"
else
  xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox & mono src/bin/Debug/net48/App.exe "$@"' sh "$@"
fi
