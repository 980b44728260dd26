#!/usr/bin/env bash
# Builds everything (C# part, VB part, stubs/) and runs all tests under Xvfb; the tests start the
# stand-in projectors they need. Prints 'N passed, N failed'; exits 1 when a test fails.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
export XDG_CONFIG_HOME=$(mktemp -d)
dotnet build -c Release tests/Tests.vbproj 2>&1 | grep -E "error|Warn|Elapsed" || true
OUT=tests/bin/Release/net48
[ -f "$OUT/Tests.dll" ] || { echo "0 passed, 1 failed"; exit 1; }

if [ -z "${DISPLAY:-}" ]; then
  n=97; while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
  XVFB=$!
  export DISPLAY=:$n
  for i in $(seq 50); do [ -S /tmp/.X11-unix/X$n ] && break; sleep 0.1; done
fi

# The runner sits beside the tests: under Mono the program finds its files (Profile.ini) in the runner's folder.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* "$OUT"/
RUNNER=xunit.console.exe
(cd "$OUT" && mono --debug "$RUNNER" Tests.dll -noshadow -appdomains denied -parallel none -xml result.xml)
[ -n "${XVFB:-}" ] && kill $XVFB 2>/dev/null

python3 - "$OUT/result.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().findall("assembly")
except Exception:
    a = []
p = sum(int(x.get("passed", 0)) for x in a)
f = sum(int(x.get("failed", 0)) + int(x.get("errors", 0)) for x in a) + (0 if a else 1)
s = sum(int(x.get("skipped", 0)) for x in a)
print(f"{p} passed, {f} failed, {s} skipped")
sys.exit(1 if f else 0)
PY
