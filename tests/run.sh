#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, starts a fresh database stand-in and runs every
# test under Mono with an X display (Xvfb). Ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/SignIn -nologo -v q || exit 1
dotnet build tests/ZalviVo.Tests -nologo -v q || exit 1
bash stubs/start-db.sh --fresh || exit 1
runner=$(ls -d ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
out=tests/ZalviVo.Tests/bin/Debug
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" --inprocess --noheader \
  --result="$out/TestResult.xml" "$out/ZalviVo.Tests.dll" "$@"
status=$?
python3 - "$out/TestResult.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
r = ET.parse(sys.argv[1]).getroot()
print(f"{r.get('passed')} passed, {r.get('failed')} failed")
PY
exit $status
