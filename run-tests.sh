#!/usr/bin/env bash
# Builds every part (Parts.sln), then runs the C# and VB xunit tests under Mono (Xvfb for the forms).
# Its last line is "N passed, N failed"; it exits non-zero when the build or a test fails.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
if ! dotnet build Parts.sln -nologo -v:q -clp:ErrorsOnly -m:4; then
  echo "build failed"; echo "0 passed, 1 failed"; exit 1
fi
if [ -z "${DISPLAY:-}" ]; then
  # Xvfb picks a free display number itself and writes it to the file
  dfile=$(mktemp); Xvfb -displayfd 3 -noreset -screen 0 1280x1024x24 3>"$dfile" >/dev/null 2>&1 & xvfb=$!
  trap 'kill $xvfb 2>/dev/null' EXIT
  for i in $(seq 50); do [ -s "$dfile" ] && break; sleep 0.2; done
  export DISPLAY=:$(head -1 "$dfile")
fi
runner=$(ls "$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
rm -f bin/results-*.xml; status=0
# each run gets a home of its own: Mono keeps its registry emulation there (~/.mono/registry)
export HOME=$(mktemp -d)
for t in CSharpTests VBTests; do
  [ -f bin/$t.dll ] || continue
  timeout 1800 mono "$runner" bin/$t.dll -noshadow -parallel none -xml bin/results-$t.xml || status=1
done
python3 - bin/results-*.xml <<'PY'
import sys, xml.etree.ElementTree as ET
p = f = 0
for path in sys.argv[1:]:
    for a in ET.parse(path).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0))
print(f"{p} passed, {f} failed")
PY
exit $status
