#!/usr/bin/env bash
# Builds every part, the stand-ins and the tests (Project.sln), starts the stand-ins the tests need,
# runs every test assembly under Mono with xunit's console runner, and ends with "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
root=$PWD
export MONO_IOMAP=all
dotnet build Project.sln -nologo -v q || exit 1

# A display for the tests that open forms or message boxes; -noreset: a test process that connects just
# as the previous one has left would otherwise meet the server resetting and fail to open the display.
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -noreset -screen 0 1280x1024x24 >/dev/null 2>&1 &
  xvfb=$!
  export DISPLAY=:97
  trap 'kill $xvfb 2>/dev/null' EXIT
  sleep 1
fi

# The SQL Server stand-in, started afresh (a fresh database from its schema files), stopped after the tests.
bash stubs/SqlServer/stop.sh >/dev/null
bash stubs/SqlServer/start.sh || exit 1
# The web stand-in (SMS gateways, CRM; ports 80/443/15443 need root), stopped after the tests.
bash stubs/WebServer/stop.sh >/dev/null
bash stubs/WebServer/start.sh || exit 1

# Files the programs open (PDFs, workbooks) go to an xdg-open that only records them in OPENED_LOG, which
# the tests read, not to a viewer.
shim=$(mktemp -d)
printf '#!/bin/sh\necho "$@" >> %s/opened.log\n' "$shim" > "$shim/xdg-open" && chmod +x "$shim/xdg-open"
export PATH="$shim:$PATH" OPENED_LOG="$shim/opened.log"

runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=$(mktemp -d)
status=0
# One runner process a test class: forms that one class opens don't outlive it into the next.
for dir in CsTests VbTests; do
  for class in $(sed -nE 's/^\s*(public|Public) (sealed |NotInheritable )?(class|Class) (\w+Tests)\b.*/\4/p' tests/$dir/*.cs tests/$dir/*.vb 2>/dev/null); do
    # Mono at times hangs when a runner shuts down after its tests (the timer thread aborted on unload):
    # such a runner is stopped and its class run once more, on a fresh database (its first run saved rows).
    for try in 1 2; do
      (cd tests/$dir/bin/Debug/net48 && timeout -k 10 300 mono "$runner" $dir.dll -noshadow -parallel none -class "$dir.$class" -xml "$out/$class.xml")
      rc=$?
      if { [ $rc -eq 124 ] || [ $rc -eq 137 ]; } && [ $try -eq 1 ]; then
        echo "$class: runner hung, run again"; bash stubs/SqlServer/stop.sh >/dev/null; bash stubs/SqlServer/start.sh >/dev/null; continue
      fi
      [ $rc -eq 0 ] || status=1
      break
    done
  done
done
bash stubs/SqlServer/stop.sh >/dev/null
bash stubs/WebServer/stop.sh >/dev/null
python3 - "$out" <<'PY'
import glob, sys, xml.etree.ElementTree as ET
passed = failed = skipped = 0
for f in glob.glob(sys.argv[1] + '/*.xml'):
    for a in ET.parse(f).getroot().iter('assembly'):
        passed += int(a.get('passed', 0)); failed += int(a.get('failed', 0)) + int(a.get('errors', 0)); skipped += int(a.get('skipped', 0))
print(f'{passed} passed, {failed} failed' + (f', {skipped} skipped' if skipped else ''))
PY
exit $status
