#!/usr/bin/env bash
# Builds Galvevo, starts MariaDB with db/ loaded and the printer stand-in, and runs the program (on $DISPLAY, else under Xvfb).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build src/Galvevo.vbproj -v q -nologo
scripts/db.sh start
scripts/printer.sh
cd src/bin/Debug/net48
# No crash report: a crash as Mono exits ends the program instead of holding it.
export MONO_DEBUG=no-gdb-backtrace
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all exec mono Galvevo.exe
else
  MONO_IOMAP=all exec xvfb-run -a -s "-screen 0 1280x1024x24" mono Galvevo.exe
fi
