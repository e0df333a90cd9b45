#!/usr/bin/env bash
# Starts or stops the MariaDB server of Financeiro.NET (Debian mariadb-server) in a temporary data
# folder, listening on 127.0.0.1:3307 only, with lower_case_table_names=1 set at initialisation.
# A new data folder is loaded with db/mariadb/*.sql in name order (schema.sql, then seed.sql).
# The application user financeiro / financeiro gets all privileges on every schema.
#   scripts/mariadb.sh start   # idempotent: a running server is left as it is
#   scripts/mariadb.sh stop
# Environment: FINANCEIRO_MARIADB_DIR (default ${TMPDIR:-/tmp}/financeiro-mariadb),
#              FINANCEIRO_MARIADB_PORT (default 3307).
set -euo pipefail

ROOT="$(cd "$(dirname "$0")/.." && pwd)"
BASE="${FINANCEIRO_MARIADB_DIR:-${TMPDIR:-/tmp}/financeiro-mariadb}"
PORT="${FINANCEIRO_MARIADB_PORT:-3307}"
DATA="$BASE/data"
CNF="$BASE/my.cnf"
SOCK="$BASE/mysqld.sock"
PIDFILE="$BASE/mysqld.pid"
LOG="$BASE/mysqld.log"
LOADED="$BASE/loaded"

# mariadbd refuses to run as root unless told so.
USER_OPT=()
if [ "$(id -u)" = 0 ]; then USER_OPT=(--user=root); fi

find_bin() { # first of the given names that exists in PATH or /usr/sbin
  local n
  for n in "$@"; do
    if command -v "$n" >/dev/null 2>&1; then command -v "$n"; return 0; fi
    if [ -x "/usr/sbin/$n" ]; then echo "/usr/sbin/$n"; return 0; fi
  done
  echo "mariadb.sh: none of $* found (apt-get install -y mariadb-server)" >&2
  return 1
}

client() { "$(find_bin mariadb mysql)" --no-defaults --protocol=socket --socket="$SOCK" -uroot --default-character-set=utf8mb4 "$@"; }
admin() { "$(find_bin mariadb-admin mysqladmin)" --no-defaults --protocol=socket --socket="$SOCK" -uroot "$@"; }

running() {
  [ -f "$PIDFILE" ] && kill -0 "$(cat "$PIDFILE")" 2>/dev/null && admin ping >/dev/null 2>&1
}

write_cnf() {
  mkdir -p "$BASE/tmp"
  cat >"$CNF" <<EOF
[mysqld]
datadir=$DATA
socket=$SOCK
pid-file=$PIDFILE
log-error=$LOG
tmpdir=$BASE/tmp
port=$PORT
bind-address=127.0.0.1
skip-name-resolve
lower_case_table_names=1
default-storage-engine=InnoDB
character-set-server=utf8mb4
collation-server=utf8mb4_general_ci
sql_mode=NO_ENGINE_SUBSTITUTION
innodb_buffer_pool_size=64M
innodb_log_file_size=16M
EOF
}

load() {
  local f
  for f in "$ROOT"/db/mariadb/*.sql; do
    echo "mariadb.sh: loading ${f#"$ROOT"/}"
    client <"$f"
  done
  client <<'EOF'
CREATE USER IF NOT EXISTS 'financeiro'@'127.0.0.1' IDENTIFIED BY 'financeiro';
CREATE USER IF NOT EXISTS 'financeiro'@'localhost' IDENTIFIED BY 'financeiro';
GRANT ALL PRIVILEGES ON *.* TO 'financeiro'@'127.0.0.1';
GRANT ALL PRIVILEGES ON *.* TO 'financeiro'@'localhost';
FLUSH PRIVILEGES;
EOF
  touch "$LOADED"
}

start() {
  if running; then
    echo "mariadb.sh: already running on 127.0.0.1:$PORT"
    [ -f "$LOADED" ] || load
    return 0
  fi
  mkdir -p "$BASE"
  write_cnf
  if [ ! -d "$DATA/mysql" ]; then
    rm -rf "$DATA" "$LOADED"
    mkdir -p "$DATA"
    echo "mariadb.sh: initialising $DATA"
    "$(find_bin mariadb-install-db mysql_install_db)" --defaults-file="$CNF" "${USER_OPT[@]}" \
      --datadir="$DATA" --auth-root-authentication-method=normal --skip-test-db >"$BASE/install.log" 2>&1 \
      || { cat "$BASE/install.log" >&2; exit 1; }
  fi
  echo "mariadb.sh: starting MariaDB on 127.0.0.1:$PORT"
  rm -f "$PIDFILE"
  nohup setsid "$(find_bin mariadbd mysqld)" --defaults-file="$CNF" "${USER_OPT[@]}" >>"$LOG" 2>&1 </dev/null &
  local i
  for i in $(seq 1 60); do
    if admin ping >/dev/null 2>&1; then break; fi
    sleep 1
  done
  if ! admin ping >/dev/null 2>&1; then
    echo "mariadb.sh: MariaDB did not start; log follows" >&2
    tail -n 30 "$LOG" >&2 || true
    exit 1
  fi
  [ -f "$LOADED" ] || load
  echo "mariadb.sh: ready (user financeiro / financeiro, database financeiro)"
}

stop() {
  if [ ! -f "$PIDFILE" ]; then echo "mariadb.sh: not running"; return 0; fi
  local pid
  pid="$(cat "$PIDFILE")"
  # Signals go only to the server of this data folder (its command line names our my.cnf).
  ours() { tr '\0' ' ' <"/proc/$pid/cmdline" 2>/dev/null | grep -qF -- "--defaults-file=$CNF"; }
  admin shutdown >/dev/null 2>&1 || { ours && kill "$pid"; } || true
  local i
  for i in $(seq 1 30); do
    ours || break
    sleep 1
  done
  if ours; then kill -9 "$pid" 2>/dev/null || true; fi
  rm -f "$PIDFILE"
  echo "mariadb.sh: stopped"
}

case "${1:-}" in
  start) start ;;
  stop) stop ;;
  *) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
