#!/usr/bin/env bash
# Builds the program and its tests, starts MariaDB with db/ loaded and the printer stand-in, runs the tests under Xvfb and Mono.
# Last line: "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Galvevo.Tests.vbproj -v q -nologo || exit 1
# The tests' MariaDB and Mono run with the clock at noon of today (libfaketime, the same offset for both): the
# program's news day turns at 04:00, and a run that starts before it or in the hour after would not see the seeded day.
# (The library itself: the faketime command would wait for the server it starts to close its pipe.)
fake=(env LD_PRELOAD="$(dpkg -L libfaketime | grep 'libfaketime.so.1$')" FAKETIME="$(printf '%+d' $(( $(date -d 12:00 +%s) - $(date +%s) )))")
scripts/db.sh stop > /dev/null || exit 1
"${fake[@]}" scripts/db.sh start || exit 1
# The printer stand-in (CUPS, PDF queue): Mono reads the printers as it starts.
scripts/printer.sh || exit 1
out=tests/bin/Debug/net48
# The runner runs from the test folder, so the program's own files land there, not in the package cache.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.* "$out/"
runner=$out/xunit.console.exe
# No app domain (Mono's domain unload runs WinForms finalizers that hang), so the runner reads the tests' settings.
cp "$out/Galvevo.Tests.dll.config" "$runner.config"
rm -f .run/tests.xml
# MONO_DEBUG: no crash report, so a crash as Mono exits ends the run instead of holding it.
timeout -k 30 3600 env MONO_IOMAP=all MONO_DEBUG=no-gdb-backtrace xvfb-run -a -s "-screen 0 1280x1024x24" \
  "${fake[@]}" mono "$runner" "$out/Galvevo.Tests.dll" -noshadow -noappdomain -parallel none -xml .run/tests.xml
# The verdict is the runner's report: Mono may still crash in GDI+ finalizers as the process exits.
python3 - <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse('.run/tests.xml').getroot().find('assembly')
total, failed, skipped = int(a.get('total')), int(a.get('failed')) + int(a.get('errors', 0)), int(a.get('skipped'))
print(f"{total - failed - skipped} passed, {failed} failed" + (f", {skipped} skipped" if skipped else ""))
sys.exit(1 if failed or not total else 0)
PY
