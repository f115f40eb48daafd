#!/bin/bash
# Starts WELNOLIN: builds it, prepares the database 'postgres' and the DSN iRetail, puts the
# database password into the program's settings file and runs it under Mono (under Xvfb when
# no display is set).
set -e
cd "$(dirname "$0")/.."
dotnet build src -v q -nologo >/dev/null
scripts/db.sh postgres iRetail
OUT=src/bin/Debug/net48
python3 scripts/settings.py "$OUT/WELNOLIN.exe" dbDSN=iRetail dbUserId=postgres "dbPassword=$(scripts/password.sh)"
export MONO_IOMAP=all
# Report Print Text opens its file with notepad.exe: the stand-in in stubs/notepad.
export PATH="$PWD/stubs/notepad:$PATH"
cd "$OUT"
# Report exports go to C:\RetailVision\ReportOut\, which MONO_IOMAP=all finds as this folder.
mkdir -p "C:/RetailVision/ReportOut"
if [ -n "$DISPLAY" ]; then exec mono WELNOLIN.exe; else exec xvfb-run -a mono WELNOLIN.exe; fi
