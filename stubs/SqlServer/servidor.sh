#!/usr/bin/env bash
# Starts and stops the SQL Server stand-in (stubs/SqlServer) and the PostgreSQL cluster behind it.
#   bash stubs/SqlServer/servidor.sh start   # PostgreSQL on 127.0.0.1:${PG_PORT:-54329}, stand-in on 127.0.0.1:${SQLSERVER_PORT:-14330}
#   bash stubs/SqlServer/servidor.sh stop
#   bash stubs/SqlServer/servidor.sh restart # stand-in only (fresh database, Database/ reloaded); PostgreSQL keeps running
# Each start gives a fresh database and loads Database/Master.sql, PELDAREX.sql, Empresa.sql, RindeOnline.sql, Setup.sql.
set -euo pipefail

REPO="$(cd "$(dirname "${BASH_SOURCE[0]}")/../.." && pwd)"
RUN="$REPO/.run"
PGPORT="${PG_PORT:-54329}"
PORT="${SQLSERVER_PORT:-14330}"
PGDB=sqlserver
PGBIN="$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)"

as_pg() {
    if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi
}

alive() { [ -f "$1" ] && kill -0 "$(cat "$1")" 2>/dev/null; }

port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

pg_dir() {
    # The cluster lives in .run/pg; where the postgres user cannot reach the work tree (e.g. under /root),
    # the data folder is elsewhere and .run/pg links to it.
    mkdir -p "$RUN"
    if [ -L "$RUN/pg" ] || [ -d "$RUN/pg" ]; then readlink -f "$RUN/pg"; return; fi
    if [ "$(id -u)" = 0 ] && ! runuser -u postgres -- test -x "$RUN"; then
        local alt="/var/tmp/sqlserver-pg-$(echo -n "$REPO" | md5sum | cut -c1-12)"
        mkdir -p "$alt"
        ln -s "$alt" "$RUN/pg"
        echo "$alt"
    else
        mkdir -p "$RUN/pg"
        echo "$RUN/pg"
    fi
}

start() {
    [ -n "$PGBIN" ] || { echo "postgresql no está instalado (apt-get install postgresql)" >&2; exit 1; }
    if alive "$RUN/sqlserver.pid" && port_open "$PORT"; then echo "sustituto SQL Server ya en marcha en 127.0.0.1:$PORT"; return; fi
    local data; data="$(pg_dir)"
    [ "$(id -u)" = 0 ] && chown postgres:postgres "$data" && chmod 700 "$data"
    if [ ! -f "$data/PG_VERSION" ]; then
        as_pg "$PGBIN/initdb" -D "$data" -U postgres --auth=trust -E UTF8 --locale=C.UTF-8 >"$RUN/initdb.log" 2>&1 \
            || as_pg "$PGBIN/initdb" -D "$data" -U postgres --auth=trust -E UTF8 --no-locale >"$RUN/initdb.log" 2>&1
    fi
    if ! as_pg "$PGBIN/pg_ctl" -D "$data" status >/dev/null 2>&1; then
        as_pg "$PGBIN/pg_ctl" -D "$data" -l "$data/server.log" -w -t 60 \
            -o "-c listen_addresses=127.0.0.1 -p $PGPORT -c unix_socket_directories='' -c fsync=off" start >/dev/null
    fi
    head -1 "$data/postmaster.pid" >"$RUN/pg.pid"
    PGPORT="$(sed -n 4p "$data/postmaster.pid")"     # the port the cluster really listens on
    local psql=("$PGBIN/psql" -h 127.0.0.1 -p "$PGPORT" -U postgres -d postgres -q -v ON_ERROR_STOP=1)
    PGOPTIONS="-c client_min_messages=warning" "${psql[@]}" -c "DROP DATABASE IF EXISTS $PGDB WITH (FORCE)" >/dev/null
    # text sorts and compares as the server's Spanish CI_AS collation does (ICU es-CL) where PostgreSQL has ICU
    PGOPTIONS="-c client_min_messages=warning" "${psql[@]}" \
        -c "CREATE DATABASE $PGDB TEMPLATE template0 LOCALE_PROVIDER icu ICU_LOCALE 'es-CL' LOCALE 'C.UTF-8'" >/dev/null 2>&1 \
        || PGOPTIONS="-c client_min_messages=warning" "${psql[@]}" -c "CREATE DATABASE $PGDB" >/dev/null

    dotnet build "$REPO/stubs/SqlServer/SqlServer.csproj" -c Release -nologo -v q >"$RUN/sqlserver-build.log" 2>&1 \
        || { cat "$RUN/sqlserver-build.log" >&2; exit 1; }
    # runs from a copy, so that a later build of bin/Release does not touch the running program's files
    rm -rf "$RUN/sqlserver-bin" && cp -r "$REPO/stubs/SqlServer/bin/Release" "$RUN/sqlserver-bin"
    cd "$REPO"
    nohup dotnet "$RUN/sqlserver-bin/SqlServer.dll" --port "$PORT" \
        --pg "Host=127.0.0.1;Port=$PGPORT;Username=postgres;Database=$PGDB" --user sa --password peldarex \
        --load Database/Master.sql --load Database/PELDAREX.sql --load Database/Empresa.sql --load Database/RindeOnline.sql --load Database/Setup.sql \
        >"$RUN/sqlserver.log" 2>&1 &
    echo $! >"$RUN/sqlserver.pid"
    for _ in $(seq 1 240); do
        if port_open "$PORT"; then
            echo "sustituto SQL Server en 127.0.0.1:$PORT (registro: .run/sqlserver.log)"
            grep -E "batch near line|procedure in" "$RUN/sqlserver.log" >&2 || true
            return
        fi
        alive "$RUN/sqlserver.pid" || { cat "$RUN/sqlserver.log" >&2; exit 1; }
        sleep 0.25
    done
    echo "el sustituto no abrió el puerto $PORT" >&2; cat "$RUN/sqlserver.log" >&2; exit 1
}

stop_standin() {
    if alive "$RUN/sqlserver.pid"; then
        kill "$(cat "$RUN/sqlserver.pid")" 2>/dev/null || true
        for _ in $(seq 1 20); do alive "$RUN/sqlserver.pid" || break; sleep 0.25; done
    fi
    rm -f "$RUN/sqlserver.pid"
}

stop() {
    stop_standin
    if [ -e "$RUN/pg" ] && [ -n "$PGBIN" ]; then
        local data; data="$(readlink -f "$RUN/pg")"
        if [ -f "$data/postmaster.pid" ]; then as_pg "$PGBIN/pg_ctl" -D "$data" -m fast -w stop >/dev/null 2>&1 || true; fi
    fi
    rm -f "$RUN/pg.pid"
    echo "sustituto SQL Server y PostgreSQL detenidos"
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    restart) stop_standin; start ;;      # reloads Database/ and the stand-in; PostgreSQL keeps running
    *) echo "uso: $0 start|stop|restart" >&2; exit 2 ;;
esac
