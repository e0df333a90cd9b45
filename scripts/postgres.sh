#!/usr/bin/env bash
# Starts or stops the PostgreSQL 15 server of the C# screens (namespace financeiro).
# Data lives in a temporary folder; the server listens on 127.0.0.1:5433 only (unix socket in the
# same folder). A new data folder gets role/database financeiro (password financeiro) and is loaded
# with db/postgres/*.sql in name order (schema, then seed).
# Usage: scripts/postgres.sh start|stop
set -euo pipefail
cd "$(dirname "$0")/.."
ROOT=$(pwd)
PGBIN=${PGBIN:-/usr/lib/postgresql/15/bin}
PGPORT=5433
BASE=${TMPDIR:-/tmp}/financeiro-postgres
DATA=$BASE/data
LOG=$BASE/server.log
# The server keeps its own locale settings; the caller's pt_BR locale may not exist on the machine.
export LC_ALL=C.UTF-8 LANG=C.UTF-8

as_pg() { runuser -u postgres -- "$@"; }
running() { [ -f "$DATA/PG_VERSION" ] && as_pg "$PGBIN/pg_ctl" -D "$DATA" status >/dev/null 2>&1; }
psql_pg() { as_pg "$PGBIN/psql" -X -q -v ON_ERROR_STOP=1 -h "$BASE" -p $PGPORT "$@"; }

start() {
  if running; then echo "postgres: already running on 127.0.0.1:$PGPORT"; return 0; fi
  mkdir -p "$BASE"
  chown postgres: "$BASE"
  chmod 700 "$BASE"
  if ! as_pg test -w "$BASE"; then
    echo "postgres: user postgres cannot use $BASE (set TMPDIR to a folder it can reach)" >&2; exit 1
  fi
  # A data folder loaded from other versions of db/postgres/*.sql is built again.
  local sum fresh=0
  sum=$(cat "$ROOT"/db/postgres/*.sql | md5sum | cut -d' ' -f1)
  if [ "$(cat "$BASE/.loaded" 2>/dev/null)" != "$sum" ]; then
    rm -rf "$DATA" "$LOG" "$BASE/.loaded"
    as_pg "$PGBIN/initdb" -D "$DATA" -U postgres --encoding=UTF8 --locale=C.UTF-8 \
      --auth-local=trust --auth-host=scram-sha-256 >/dev/null
    fresh=1
  fi
  as_pg "$PGBIN/pg_ctl" -D "$DATA" -l "$LOG" -w -t 60 start -o \
    "-c listen_addresses=127.0.0.1 -p $PGPORT -c unix_socket_directories='$BASE' -c DateStyle='ISO, DMY' -c lc_messages=C" >/dev/null
  for _ in $(seq 1 60); do
    as_pg "$PGBIN/pg_isready" -q -h "$BASE" -p $PGPORT && break
    sleep 1
  done
  if [ $fresh = 1 ]; then
    psql_pg -U postgres -d postgres -c "CREATE ROLE financeiro LOGIN SUPERUSER PASSWORD 'financeiro'" \
      -c "CREATE DATABASE financeiro OWNER financeiro ENCODING 'UTF8'" \
      -c "ALTER DATABASE financeiro SET DateStyle = 'ISO, DMY'"
    for f in "$ROOT"/db/postgres/*.sql; do
      if ! psql_pg -U financeiro -d financeiro < "$f" >/dev/null; then
        echo "postgres: loading $f failed" >&2
        as_pg "$PGBIN/pg_ctl" -D "$DATA" -m fast -w stop >/dev/null
        exit 1
      fi
    done
    echo "$sum" > "$BASE/.loaded"
  fi
  echo "postgres: running on 127.0.0.1:$PGPORT (database financeiro, data in $DATA)"
}

stop() {
  if running; then as_pg "$PGBIN/pg_ctl" -D "$DATA" -m fast -w stop >/dev/null; fi
  echo "postgres: stopped"
}

case "${1:-}" in
  start) start ;;
  stop) stop ;;
  *) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
