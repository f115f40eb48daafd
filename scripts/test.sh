#!/bin/bash
# Builds WELNOLIN and runs its tests under Mono and Xvfb on a freshly loaded test database
# ($WELNOLIN_TEST_DB, default welnolin_test). Extra arguments go to dotnet test.
set -e
cd "$(dirname "$0")/.."
DB=${WELNOLIN_TEST_DB:-welnolin_test}
scripts/printer.sh
scripts/db.sh "$DB" "${DB}_dsn" --fresh
PORT=$(pg_lsclusters -h | head -1 | awk '{print $3}')
export WELNOLIN_TEST_CONNECTION="Driver={PostgreSQL Unicode};Servername=localhost;Port=$PORT;Database=$DB;Uid=postgres;Pwd=$(scripts/password.sh)"
export MONO_IOMAP=all
xvfb-run -a dotnet test tests/WELNOLIN.Tests "$@"
