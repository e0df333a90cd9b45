#!/usr/bin/env bash
# The banks' PIX service stand-in (stubs/PixBanco/pix_server.py) on 127.0.0.1:8095, the address of the
# C# screens' setting PixBancoUrl. A payer "pays" a PIX code with:
#   curl --data-binary '<copia e cola code>' http://127.0.0.1:8095/pix
# Usage: scripts/pix.sh start|stop
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
RUN="${TMPDIR:-/tmp}/financeiro-pix"
alive() { [ -f "$RUN/pix.pid" ] && kill -0 "$(cat "$RUN/pix.pid")" 2>/dev/null; }
case "${1:-}" in
  start)
    if alive; then echo "pix: already running"; exit 0; fi
    mkdir -p "$RUN"
    /usr/bin/python3 "$ROOT/stubs/PixBanco/pix_server.py" --host 127.0.0.1 --port 8095 >"$RUN/pix.log" 2>&1 &
    echo $! >"$RUN/pix.pid"
    for _ in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/8095) 2>/dev/null && break; sleep 0.1; done
    echo "pix: started on 127.0.0.1:8095";;
  stop)
    if alive; then kill "$(cat "$RUN/pix.pid")"; fi
    rm -f "$RUN/pix.pid";;
  *) echo "usage: $0 start|stop" >&2; exit 2;;
esac
