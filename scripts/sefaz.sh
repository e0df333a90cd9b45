#!/usr/bin/env bash
# The SEFAZ NF-e status service stand-in (stubs/Sefaz/sefaz_server.py) on 127.0.0.1:8089, the address of the
# appSetting NFeConsulta that nota.nota_eletronica posts to. A note is marked authorized at "SEFAZ" with:
#   curl --data-binary '<44-digit access key>' http://127.0.0.1:8089/nfe/autorizar
# Usage: scripts/sefaz.sh start|stop
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
RUN="${TMPDIR:-/tmp}/financeiro-sefaz"
alive() { [ -f "$RUN/sefaz.pid" ] && kill -0 "$(cat "$RUN/sefaz.pid")" 2>/dev/null; }
case "${1:-}" in
  start)
    if alive; then echo "sefaz: already running"; exit 0; fi
    mkdir -p "$RUN"
    /usr/bin/python3 "$ROOT/stubs/Sefaz/sefaz_server.py" --host 127.0.0.1 --port 8089 >"$RUN/sefaz.log" 2>&1 &
    echo $! >"$RUN/sefaz.pid"
    for _ in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/8089) 2>/dev/null && break; sleep 0.1; done
    echo "sefaz: started on 127.0.0.1:8089";;
  stop)
    if alive; then kill "$(cat "$RUN/sefaz.pid")"; fi
    rm -f "$RUN/sefaz.pid";;
  *) echo "usage: $0 start|stop" >&2; exit 2;;
esac
