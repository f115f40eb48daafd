#!/bin/bash
# The PostgreSQL password of user postgres for WELNOLIN: $WELNOLIN_DB_PASSWORD, or one made
# once on this machine and kept in ~/.welnolin/db_password.
if [ -n "$WELNOLIN_DB_PASSWORD" ]; then echo "$WELNOLIN_DB_PASSWORD"; exit 0; fi
F=$HOME/.welnolin/db_password
if [ ! -s "$F" ]; then
  mkdir -p "$(dirname "$F")"; umask 077
  head -c 12 /dev/urandom | od -An -tx1 | tr -d ' \n' > "$F"
fi
cat "$F"
