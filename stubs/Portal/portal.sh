#!/usr/bin/env bash
# Starts and stops the document portal stand-in (stubs/Portal).
#   bash stubs/Portal/portal.sh start   # on 127.0.0.1:${PORTAL_PORT:-18330}, documents in ${PORTAL_DOCUMENTOS:-.run/portal}
#   bash stubs/Portal/portal.sh stop
# The account is user "contabilidad", password "peldarex" (iniciar.sh writes it into CONFIG.INI [PORTAL]). A document is a
# file <alias>/<folio>.<ext> of the documents folder, e.g. .run/portal/34/1001.pdf.
set -euo pipefail

REPO="$(cd "$(dirname "${BASH_SOURCE[0]}")/../.." && pwd)"
RUN="$REPO/.run"
PORT="${PORTAL_PORT:-18330}"
DOCS="${PORTAL_DOCUMENTOS:-$RUN/portal}"

alive() { [ -f "$1" ] && kill -0 "$(cat "$1")" 2>/dev/null; }

port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

start() {
    mkdir -p "$RUN" "$DOCS"
    if alive "$RUN/portal.pid" && port_open "$PORT"; then echo "portal ya en marcha en 127.0.0.1:$PORT"; return; fi
    dotnet build "$REPO/stubs/Portal/Portal.csproj" -c Release -nologo -v q >"$RUN/portal-build.log" 2>&1 \
        || { cat "$RUN/portal-build.log" >&2; exit 1; }
    # runs from a copy, so that a later build of bin/Release does not touch the running program's files
    rm -rf "$RUN/portal-bin" && cp -r "$REPO/stubs/Portal/bin/Release" "$RUN/portal-bin"
    nohup dotnet "$RUN/portal-bin/Portal.dll" --port "$PORT" --documentos "$DOCS" --user contabilidad --password peldarex \
        >"$RUN/portal.log" 2>&1 &
    echo $! >"$RUN/portal.pid"
    for _ in $(seq 1 120); do
        if port_open "$PORT"; then echo "portal de documentos en 127.0.0.1:$PORT (documentos: $DOCS)"; return; fi
        alive "$RUN/portal.pid" || { cat "$RUN/portal.log" >&2; exit 1; }
        sleep 0.25
    done
    echo "el portal no abrió el puerto $PORT" >&2; cat "$RUN/portal.log" >&2; exit 1
}

stop() {
    if alive "$RUN/portal.pid"; then
        kill "$(cat "$RUN/portal.pid")" 2>/dev/null || true
        for _ in $(seq 1 20); do alive "$RUN/portal.pid" || break; sleep 0.25; done
    fi
    rm -f "$RUN/portal.pid"
    echo "portal de documentos detenido"
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    *) echo "uso: $0 start|stop" >&2; exit 2 ;;
esac
