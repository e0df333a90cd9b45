#!/usr/bin/env bash
# Web site (web/Login.aspx, web/Default.aspx) on this machine:
#   SQL Server stand-in (stubs/SqlServer, fresh SQLite file with db/sqlserver/*.sql) on 127.0.0.1:1433,
#   SMTP catcher on 127.0.0.1:2525 (mail lands in $RUN/smtp.log),
#   fastcgi-mono-server4 on 127.0.0.1:9001 behind nginx on 127.0.0.1:8080.
# Usage: scripts/web.sh start|stop     (start is idempotent and waits until the pages answer)
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
RUN="${TMPDIR:-/tmp}/financeiro-web"
SITE="$ROOT/web"
PY=/usr/bin/python3
export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8 MONO_IOMAP=all

alive() { [ -f "$RUN/$1.pid" ] && kill -0 "$(cat "$RUN/$1.pid")" 2>/dev/null; }

wait_port() {
  for _ in $(seq 1 100); do
    (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null && return 0
    sleep 0.1
  done
  echo "port $1 did not open" >&2; return 1
}

stop() {
  for p in nginx fastcgi smtp sqlserver; do
    if alive $p; then
      pid=$(cat "$RUN/$p.pid"); kill "$pid"
      for _ in $(seq 1 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.1; done
    fi
    rm -f "$RUN/$p.pid"
  done
}

start() {
  if alive sqlserver && alive smtp && alive fastcgi && alive nginx; then
    echo "web: already running"
  else
    stop
    mkdir -p "$RUN"
    dotnet build "$SITE/Web.csproj" -nologo -v q
    rm -f "$RUN/financeiro.db"
    "$PY" "$ROOT/stubs/SqlServer/tds_server.py" --db "$RUN/financeiro.db" --host 127.0.0.1 --port 1433 \
      "$ROOT"/db/sqlserver/*.sql >"$RUN/sqlserver.log" 2>&1 &
    echo $! >"$RUN/sqlserver.pid"
    "$PY" -W ignore -u -m smtpd -n -c DebuggingServer 127.0.0.1:2525 >"$RUN/smtp.log" 2>&1 &
    echo $! >"$RUN/smtp.pid"
    fastcgi-mono-server4 --applications=/:"$SITE" --socket=tcp:127.0.0.1:9001 --printlog --loglevels=Standard \
      >"$RUN/fastcgi.log" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"
    mkdir -p "$RUN/nginx"
    cat >"$RUN/nginx.conf" <<CONF
daemon off;
user root;
worker_processes 1;
pid $RUN/nginx/nginx.pid;
error_log $RUN/nginx/error.log;
events { worker_connections 64; }
http {
  access_log $RUN/nginx/access.log;
  client_body_temp_path $RUN/nginx/body;
  proxy_temp_path $RUN/nginx/proxy;
  fastcgi_temp_path $RUN/nginx/fastcgi;
  uwsgi_temp_path $RUN/nginx/uwsgi;
  scgi_temp_path $RUN/nginx/scgi;
  server {
    listen 127.0.0.1:8080;
    root $SITE;
    index Default.aspx;
    location / {
      fastcgi_pass 127.0.0.1:9001;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
CONF
    nginx -p "$RUN/nginx" -e "$RUN/nginx/error.log" -c "$RUN/nginx.conf" >"$RUN/nginx/stdout.log" 2>&1 &
    echo $! >"$RUN/nginx.pid"
    wait_port 1433; wait_port 2525; wait_port 8080
  fi
  for _ in $(seq 1 300); do
    curl -fsS -o /dev/null http://127.0.0.1:8080/Login.aspx 2>/dev/null && { echo "web: http://127.0.0.1:8080/Login.aspx"; return 0; }
    sleep 0.2
  done
  echo "web: the pages do not answer (see $RUN/*.log)" >&2; return 1
}

case "${1:-}" in
  start) start ;;
  stop) stop ;;
  *) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
