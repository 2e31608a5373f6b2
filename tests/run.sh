#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, starts a fresh database stand-in and runs every
# test under Mono with an X display (Xvfb). Ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/SignIn -nologo -v q || exit 1
dotnet build tests/ZalviVo.Tests -nologo -v q || exit 1
bash stubs/signin-url.sh tests/ZalviVo.Tests/bin/Debug/ZalviVo.Tests.exe.config 18931 || exit 1
bash stubs/start-db.sh --fresh || exit 1
rm -rf "${XDG_DATA_HOME:-$HOME/.local/share}/ZalviVo.Tests"  # the settings the tests saved, like the database, start fresh
out=tests/ZalviVo.Tests/bin/Debug
# Xvfb picks a free display itself and writes its number once it takes connections.
rm -f "$out/display"
Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp 3>"$out/display" 2>/dev/null &
xvfb=$!
for _ in $(seq 100); do [ -s "$out/display" ] && break; sleep 0.1; done
DISPLAY=:$(cat "$out/display") MONO_IOMAP=all mono "$out/ZalviVo.Tests.exe" "$out/TestResult.xml" "$@"
status=$?
kill $xvfb
python3 - "$out/TestResult.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
r = ET.parse(sys.argv[1]).getroot()
print(f"{r.get('passed')} passed, {r.get('failed')} failed")
PY
exit $status
