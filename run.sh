#!/usr/bin/env bash
# Builds, starts and tests the hosts navigation page.
#   ./run.sh start   install what is missing, build, start PostgreSQL, fastcgi-mono-server4 and nginx
#   ./run.sh stop    stop what start started
#   ./run.sh test    start, run the tests, stop
#   ./run.sh build   build App (and the Telerik.Web.UI stand-in) into src/bin
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/.run
PGDATA=${HOSTS_PGDATA:-/tmp/hosts-navigation-pgdata}
PGBIN=/usr/lib/postgresql/15/bin
PGPORT=5433
FCGI_PORT=9123
HTTP_PORT=8080
export MONO_IOMAP=all

install() {
    local missing=""
    for cmd in mono fastcgi-mono-server4 nginx "$PGBIN/initdb" curl; do command -v "$cmd" >/dev/null || missing=1; done
    if [ -n "$missing" ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete mono-fastcgi-server4 nginx postgresql curl >/dev/null
    fi
}

build() {
    dotnet build src/App.vbproj -nologo -v:q
}

database() {
    mkdir -p "$PGDATA" && chown postgres "$PGDATA" && chmod 700 "$PGDATA"
    [ -f "$PGDATA/PG_VERSION" ] || runuser -u postgres -- "$PGBIN/initdb" -A trust -D "$PGDATA" >/dev/null
    if ! runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" status >/dev/null; then
        runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" -w -l "$PGDATA/log" \
            -o "-h 127.0.0.1 -p $PGPORT -k /tmp" start >/dev/null
    fi
    local psql="psql -h 127.0.0.1 -p $PGPORT -U postgres -qtA"
    [ "$($psql -c "SELECT 1 FROM pg_roles WHERE rolname = 'hosts'")" = 1 ] || $psql -c "CREATE ROLE hosts LOGIN"
    [ "$($psql -c "SELECT 1 FROM pg_database WHERE datname = 'hosts'")" = 1 ] || $psql -c "CREATE DATABASE hosts OWNER hosts"
    PGOPTIONS="-c client_min_messages=warning" psql -h 127.0.0.1 -p $PGPORT -U hosts -d hosts -q -v ON_ERROR_STOP=1 -f src/App_Data/hosts.sql >/dev/null
}

start() {
    install
    build
    database
    mkdir -p "$RUN"
    if ! [ -f "$RUN/fastcgi.pid" ] || ! kill -0 "$(cat "$RUN/fastcgi.pid")" 2>/dev/null; then
        nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$FCGI_PORT \
            >"$RUN/fastcgi.log" 2>&1 &
        echo $! >"$RUN/fastcgi.pid"
    fi
    cat >"$RUN/nginx.conf" <<CONF
daemon on;
pid nginx.pid;
error_log error.log;
events {}
http {
    access_log off;
    client_body_temp_path tmp;
    fastcgi_temp_path tmp;
    server {
        listen 127.0.0.1:$HTTP_PORT;
        root $ROOT/src;
        location / {
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
        }
    }
}
CONF
    mkdir -p "$RUN/tmp"
    [ -f "$RUN/nginx.pid" ] && kill -0 "$(cat "$RUN/nginx.pid")" 2>/dev/null || nginx -p "$RUN/" -c nginx.conf
    for _ in $(seq 120); do
        case "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$HTTP_PORT/navigation/hosts.aspx")" in
            000|502|503) ;;
            *) break ;;
        esac
        sleep 1
    done
    echo "http://127.0.0.1:$HTTP_PORT/navigation/hosts.aspx"
}

stop() {
    [ -f "$RUN/nginx.pid" ] && nginx -p "$RUN/" -c nginx.conf -s stop 2>/dev/null || true
    [ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null || true
    rm -f "$RUN/fastcgi.pid"
    runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" -m fast stop >/dev/null 2>&1 || true
}

case "${1:-}" in
    build) install; build ;;
    start) start ;;
    stop) stop ;;
    test)
        start
        trap stop EXIT
        dotnet test tests/Tests.vbproj -nologo
        ;;
    *) echo "usage: $0 build|start|stop|test" >&2; exit 2 ;;
esac
