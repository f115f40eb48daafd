#!/bin/bash
# Starts WELNOLIN: builds it, prepares the database 'postgres' and the DSN iRetail, puts the
# database password into the program's settings file and runs it under Mono (under Xvfb when
# no display is set). With --setup it prepares no database, DSN or settings file, as on a first
# run, so that a program whose settings can't open their DSN opens its set-up wizard. For that
# wizard it puts the database backup (made when missing or older than the SQL) and the stand-in
# installer and driver package beside WELNOLIN.exe, puts stubs/setup (msiexec, odbcconf) on PATH
# and sets APPDATA.
set -e
cd "$(dirname "$0")/.."
dotnet build src -v q -nologo >/dev/null
# The CUPS scheduler and its PDF queue, the POS bill printer.
scripts/printer.sh
OUT=src/bin/Debug/net48
if [ "$1" != --setup ]; then
  scripts/db.sh postgres iRetail
  python3 scripts/settings.py "$OUT/WELNOLIN.exe" dbDSN=iRetail dbUserId=postgres "dbPassword=$(scripts/password.sh)" \
    defaultUser=iAdmin defaultPos=POS101
fi
if [ ! "$OUT/iRetail.backup" -nt src/sql/schema.sql ] || [ ! "$OUT/iRetail.backup" -nt src/sql/seed.sql ]; then
  scripts/backup.sh "$OUT/iRetail.backup"
fi
ln -sf "$PWD/stubs/setup/postgresql-8.3.5-2-windows.exe" "$PWD/stubs/setup/psqlodbc.msi" "$OUT/"
export PATH="$PWD/stubs/setup:$PATH" APPDATA=${APPDATA:-$HOME/.config}
mkdir -p "$APPDATA/postgresql"
export MONO_IOMAP=all
# Help > Contents and Index: Mono's Help.ShowHelp runs $MONO_HELP_VIEWER "<help file>".
export MONO_HELP_VIEWER=xchm
# Report Print Text opens its file with notepad.exe: the stand-in in stubs/notepad.
export PATH="$PWD/stubs/notepad:$PATH"
cd "$OUT"
# Report exports go to C:\RetailVision\ReportOut\, which MONO_IOMAP=all finds as this folder.
mkdir -p "C:/RetailVision/ReportOut"
if [ -n "$DISPLAY" ]; then exec mono WELNOLIN.exe; else exec xvfb-run -a mono WELNOLIN.exe; fi
