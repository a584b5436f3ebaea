#!/usr/bin/env bash
# Stand-in for the ERP's SQL Server database: a PostgreSQL cluster of its own on 127.0.0.1, port
# 54329, with the database "cdn_demo" loaded from cdn.sql when it is missing. Safe to call again: a
# running cluster is left as it is. As root, the server runs as the postgres user.
set -euo pipefail
PORT=54329
KATALOG=${JK_BAZA_KATALOG:-/tmp/jk_szybkie_dokumenty_pg}
BIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
SQL=$(cd "$(dirname "$0")" && pwd)/cdn.sql
jako() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }

if ! "$BIN/pg_isready" -q -h 127.0.0.1 -p $PORT; then
  if [ ! -f "$KATALOG/PG_VERSION" ]; then
    mkdir -p "$KATALOG"
    [ "$(id -u)" = 0 ] && chown postgres "$KATALOG"
    jako "$BIN/initdb" -D "$KATALOG" -U postgres --auth=trust --encoding=UTF8 --no-locale >/dev/null
  fi
  jako "$BIN/pg_ctl" -D "$KATALOG" -l "$KATALOG/serwer.log" -w \
    -o "-p $PORT -c listen_addresses=127.0.0.1 -k $KATALOG" start >/dev/null
fi
PSQL=("$BIN/psql" -q -h 127.0.0.1 -p $PORT -U postgres)
if [ -z "$("${PSQL[@]}" -tAc "SELECT 1 FROM pg_database WHERE datname = 'cdn_demo'")" ]; then
  "${PSQL[@]}" -c "CREATE DATABASE cdn_demo" >/dev/null
  "${PSQL[@]}" -d cdn_demo -v ON_ERROR_STOP=1 -f "$SQL" >/dev/null
fi
