# Brings up the stand-ins of this folder for a run of App.exe; sourced by stubs/start.sh and
# tests/run.sh with the folder of App.exe as its argument:
# - user32.c becomes libuser32.dll.so in that folder (App.config maps user32.dll to it);
# - LicenceServer, the licence server and report receiver, listens on 127.0.0.1:47310, the
#   port of the settings URL_Licence and URL_Report, and appends reports to $REPORT_FILE;
# - explorer.exe is put on PATH.
STUBS="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
gcc -shared -fPIC -o "$1/libuser32.dll.so" "$STUBS/user32.c" -lX11
dotnet build "$STUBS/LicenceServer/LicenceServer.vbproj" -v q -nologo
export REPORT_FILE="${REPORT_FILE:-${TMPDIR:-/tmp}/screen-capture-reports.txt}"
mono "$STUBS/LicenceServer/bin/Debug/net48/LicenceServer.exe" 47310 "$REPORT_FILE" &
LICENCE_SERVER=$!
trap 'kill $LICENCE_SERVER 2>/dev/null || true' EXIT
for _ in $(seq 50); do (echo > /dev/tcp/127.0.0.1/47310) 2>/dev/null && break; sleep 0.1; done
export PATH="$STUBS:$PATH"
