#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono and Xvfb; ends with "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build PhotoPosPro3.sln -c Release -nologo -clp:ErrorsOnly
out=tests/bin/Release/net48
export MONO_IOMAP=all
set +e
xvfb-run -a mono "$out/runner/xunit.console.exe" "$out/PhotoPosPro3.Tests.dll" -noshadow -parallel none -noappdomain -xml "$out/results.xml" | tee "$out/console.txt"
rc=${PIPESTATUS[0]}
set -e
python3 - "$out/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().findall("assembly")
except Exception:
    a = []
p = sum(int(x.get("passed", 0)) for x in a); f = sum(int(x.get("failed", 0)) + int(x.get("errors", 0) or 0) for x in a)
print(f"{p} passed, {f} failed")
PY
exit $rc
