#!/usr/bin/env bash
# Builds the test project and runs every test under Mono; ends with "N passed, N failed".
set -uo pipefail
here=$(cd "$(dirname "$0")" && pwd)
[ -f "$here/../stubs/data/metadata.sqlite" ] || bash "$here/../stubs/SqlServerStandIn/build-db.sh"
dotnet build "$here/Tests.vbproj" -nologo -v q >/tmp/tests-build.log 2>&1 || { tail -30 /tmp/tests-build.log; echo "0 passed, 1 failed"; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
cd "$here/bin/Debug/net48"
rm -f /tmp/tests-result.xml
MONO_IOMAP=all timeout 1200 mono "$runner" Tests.dll -noshadow -xml /tmp/tests-result.xml "$@" | grep -v "^\s*$"
python3 - <<'PY'
import xml.etree.ElementTree as ET, sys
r = ET.parse('/tmp/tests-result.xml').getroot()
p = sum(int(a.get('passed', 0)) for a in r.iter('assembly'))
f = sum(int(a.get('failed', 0)) + int(a.get('errors', 0)) for a in r.iter('assembly'))
s = sum(int(a.get('skipped', 0)) for a in r.iter('assembly'))
print(f"{p} passed, {f} failed, {s} skipped")
sys.exit(1 if f or p == 0 else 0)
PY
