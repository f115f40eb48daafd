#!/bin/bash
# Prepares the local PostgreSQL for WELNOLIN: starts the server, sets the postgres password,
# loads src/sql/schema.sql and seed.sql into a database once (or afresh with --fresh) and
# registers an ODBC DSN for it through the "PostgreSQL Unicode" driver.
#   scripts/db.sh DATABASE DSN [--fresh]
# Prints nothing on success. The password comes from scripts/password.sh.
set -e
cd "$(dirname "$0")/.."
DB=${1:?database}; DSN=${2:?dsn}; FRESH=$3
PW=$(scripts/password.sh)

CLUSTER=$(pg_lsclusters -h | head -1 | awk '{print $1" "$2}')
[ -n "$CLUSTER" ] || { echo "no PostgreSQL cluster found" >&2; exit 1; }
pg_ctlcluster $CLUSTER start >/dev/null 2>&1 || true
PORT=$(pg_lsclusters -h | head -1 | awk '{print $3}')
psql_su() { su postgres -c "psql -q -v ON_ERROR_STOP=1 -p $PORT $*" >/dev/null; }

psql_su -d postgres -c "\"ALTER USER postgres PASSWORD '$PW'\""
if [ "$FRESH" = "--fresh" ] && [ "$DB" != postgres ]; then
  psql_su -d postgres -c "\"DROP DATABASE IF EXISTS $DB\""
fi
if ! su postgres -c "psql -p $PORT -lqt" | cut -d'|' -f1 | grep -qw "$DB"; then
  psql_su -d postgres -c "\"CREATE DATABASE $DB\""
fi
psql_su -d postgres -c "\"ALTER DATABASE $DB SET standard_conforming_strings = off\""
psql_su -d postgres -c "\"ALTER DATABASE $DB SET escape_string_warning = off\""
# Loaded once: the sys_param table marks a loaded database.
if [ -z "$(su postgres -c "psql -p $PORT -d $DB -Atc \"select to_regclass('public.sys_param')\"")" ]; then
  psql_su -d "$DB" -f src/sql/schema.sql
  psql_su -d "$DB" -f src/sql/seed.sql
fi

# unixODBC system DSN
INI=/etc/odbc.ini
python3 - "$INI" "$DSN" "$DB" "$PORT" <<'PY'
import configparser, sys
ini, dsn, db, port = sys.argv[1:]
c = configparser.ConfigParser(); c.optionxform = str; c.read(ini)
c[dsn] = {"Driver": "PostgreSQL Unicode", "Servername": "localhost", "Port": port, "Database": db}
with open(ini, "w") as f: c.write(f)
PY
