#!/bin/bash
# Makes the database backup the set-up wizard restores (iRetail.backup): loads src/sql/schema.sql
# and seed.sql into a scratch database prepared as scripts/db.sh prepares one, dumps it with
# pg_dump -Fc --create (so the backup keeps the database's settings) and drops the scratch database.
#   scripts/backup.sh path/to/iRetail.backup
set -e
cd "$(dirname "$0")/.."
DEST=${1:?backup file}
CLUSTER=$(pg_lsclusters -h | head -1 | awk '{print $1" "$2}')
pg_ctlcluster $CLUSTER start >/dev/null 2>&1 || true
PORT=$(pg_lsclusters -h | head -1 | awk '{print $3}')
DB=iretail_backup_$$
psql_su() { runuser -u postgres -- psql -q -X -v ON_ERROR_STOP=1 -p "$PORT" "$@" >/dev/null; }
psql_su -d postgres -c "CREATE DATABASE $DB"
trap 'psql_su -d postgres -c "DROP DATABASE IF EXISTS $DB"' EXIT
psql_su -d postgres -c "ALTER DATABASE $DB SET standard_conforming_strings = off"
psql_su -d postgres -c "ALTER DATABASE $DB SET escape_string_warning = off"
psql_su -d "$DB" -f src/sql/schema.sql
psql_su -d "$DB" -f src/sql/seed.sql
runuser -u postgres -- pg_dump -Fc --create -p "$PORT" "$DB" > "$DEST.tmp"
mv "$DEST.tmp" "$DEST"
