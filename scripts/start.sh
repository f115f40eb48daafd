#!/bin/bash
# Starts WELNOLIN: builds it, prepares the database 'postgres' and the DSN iRetail, puts the
# database password into the program's settings file and runs it under Mono (under Xvfb when
# no display is set).
set -e
cd "$(dirname "$0")/.."
dotnet build src -v q -nologo >/dev/null
# The CUPS scheduler and its PDF queue, the POS bill printer.
scripts/printer.sh
scripts/db.sh postgres iRetail
OUT=src/bin/Debug/net48
python3 scripts/settings.py "$OUT/WELNOLIN.exe" dbDSN=iRetail dbUserId=postgres "dbPassword=$(scripts/password.sh)"
export MONO_IOMAP=all
cd "$OUT"
if [ -n "$DISPLAY" ]; then exec mono WELNOLIN.exe; else exec xvfb-run -a mono WELNOLIN.exe; fi
