#!/bin/bash
# Builds everything, starts a throwaway database behind the SQL Server stand-in, runs the tests under
# Mono in Xvfb and prints "N passed, N failed". Exits non-zero when the build or a test fails.
set -o pipefail
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
dotnet build MitaVo.sln -v q -nologo || exit 1
work="$(mktemp -d)"
trap 'bash "$root/stubs/db.sh" stop "$work" >/dev/null 2>&1' EXIT
bash stubs/db.sh start "$work" >/dev/null || exit 1
bash stubs/printer.sh || exit 1
export MITAVO_CONN="$(cat "$work/conn")" MONO_IOMAP=all
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# Now and then the runner can't open the display of a just started Xvfb; the run is tried once more then.
for try in 1 2; do
    xvfb-run -a mono "$runner" tests/bin/Debug/net48/MitaVo.Tests.dll -noshadow -xml "$work/results.xml" 2>&1 | tee "$work/runner.log"
    rc=$?
    grep -q "Could not open display" "$work/runner.log" || break
done
python3 - "$work/results.xml" <<'PY'
import sys, xml.etree.ElementTree as E
try:
    a = E.parse(sys.argv[1]).getroot().find('assembly')
    print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors'))} failed")
except Exception:
    print("0 passed, 1 failed")
PY
exit $rc
