#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono and Xvfb; ends with "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build PhotoPosPro3.sln -c Release -nologo -clp:ErrorsOnly
out=tests/bin/Release/net48
export MONO_IOMAP=all
rm -f "$out/results.xml"
# The tests run the program in a home of their own, so its settings and AppData start fresh and
# the user's stay untouched.
# Mono's WinForms can hang in its finalizers once the runner is done, so the run is ended when the
# results are written (or after 40 minutes). Xvfb runs with -noreset: otherwise it resets when its
# first client leaves, and the program, connecting then on a busy machine, finds no display. Should
# Xvfb still not be there for the program, the run is started once more.
for attempt in 1 2; do
  test_home=$(mktemp -d)
  # A temp folder of the run's own, so the program's file dialogs list only the tests' files.
  mkdir "$test_home/tmp"
  HOME="$test_home" TMPDIR="$test_home/tmp" setsid xvfb-run -a -s "-screen 0 1600x1000x24 -noreset" mono "$out/xunit.console.exe" "$out/PhotoPosPro3.Tests.dll" -noshadow -parallel none -noappdomain -xml "$out/results.xml" > "$out/console.txt" 2>&1 &
  pid=$!
  for _ in $(seq 1 2400); do
    if [ -s "$out/results.xml" ] || ! kill -0 "$pid" 2>/dev/null; then break; fi
    sleep 1
  done
  sleep 3
  kill -- -"$pid" 2>/dev/null || true
  rm -rf "$test_home"
  grep -q "Could not open display" "$out/console.txt" || break
done
grep -v '^\s*at \|^$' "$out/console.txt" || true
python3 - "$out/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().findall("assembly")
except Exception:
    a = []
p = sum(int(x.get("passed", 0)) for x in a); f = sum(int(x.get("failed", 0)) + int(x.get("errors", 0) or 0) for x in a)
print(f"{p} passed, {f} failed")
sys.exit(0 if a and f == 0 else 1)
PY
