#!/usr/bin/env bash
# The printers the stations name, for runs and tests: each is a CUPS raw queue on
# socket://127.0.0.1:PORT, where socat stands in for the device and appends what arrives to a file.
#
#   scripts/printers.sh start   start CUPS if it is not running, the socat stand-ins and the queues
#                               MELMETEC_RAW (receipts, port 9101) and MELMETEC_INV (labels, port 9102)
#   scripts/printers.sh stop    stop the stand-ins and remove the queues; stop CUPS only if this
#                               script started it
#
# What a printer received: $MELMETEC_PRINTERS_RUN (default /tmp/melmetec-printers)/QUEUE.prn
set -euo pipefail

RUN="${MELMETEC_PRINTERS_RUN:-/tmp/melmetec-printers}"
QUEUES="MELMETEC_RAW:9101 MELMETEC_INV:9102"
mkdir -p "$RUN"

cups_up() { lpstat -r 2>/dev/null | grep -q "is running"; }

start() {
    if ! cups_up; then
        setsid cupsd -f </dev/null >"$RUN/cupsd.log" 2>&1 &
        echo $! >"$RUN/cupsd.pid"
        for _ in $(seq 1 50); do cups_up && break; sleep 0.2; done
        cups_up || { echo "CUPS did not start" >&2; exit 1; }
    fi
    for q in $QUEUES; do
        local name="${q%%:*}" port="${q##*:}"
        if [ -f "$RUN/$name.pid" ]; then kill "$(cat "$RUN/$name.pid")" 2>/dev/null || true; sleep 0.2; fi
        : >"$RUN/$name.prn"
        setsid socat -u "TCP-LISTEN:$port,bind=127.0.0.1,reuseaddr,fork" "OPEN:$RUN/$name.prn,creat,append" </dev/null >/dev/null 2>&1 &
        echo $! >"$RUN/$name.pid"
        lpadmin -p "$name" -E -v "socket://127.0.0.1:$port" -m raw -o printer-error-policy=retry-job 2>/dev/null
        cupsenable "$name"
        cupsaccept "$name"
    done
    echo "printers ready: $(lpstat -p | cut -d' ' -f2 | tr '\n' ' ')(files in $RUN)"
}

stop() {
    for q in $QUEUES; do
        local name="${q%%:*}"
        lpadmin -x "$name" 2>/dev/null || true
        if [ -f "$RUN/$name.pid" ]; then kill "$(cat "$RUN/$name.pid")" 2>/dev/null || true; rm -f "$RUN/$name.pid"; fi
    done
    if [ -f "$RUN/cupsd.pid" ]; then kill "$(cat "$RUN/cupsd.pid")" 2>/dev/null || true; rm -f "$RUN/cupsd.pid"; fi
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    *) sed -n '2,10p' "$0" | sed 's/^# \{0,1\}//'; exit 2 ;;
esac
