#!/usr/bin/env bash
# Builds, hosts and tests the GTT result entry page.
#   bash run.sh start   installs what is missing, starts PostgreSQL, loads the schema and stand-in data, builds,
#                       starts Mono's FastCGI server and nginx on 127.0.0.1:8080, and prints the addresses
#   bash run.sh test    start, then the tests against the started site, then stop
#   bash run.sh stop    ends the FastCGI server and nginx that start began
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
SITE=http://127.0.0.1:8080

install() {
    local missing="" p
    for p in mono-runtime libmono-system-web4.0-cil libmono-system-web-extensions4.0-cil mono-fastcgi-server4 nginx-light \
             binutils-mingw-w64-x86-64 postgresql curl; do
        dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
    done
    if [ -n "$missing" ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
    fi
}

database() {
    pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
    su postgres -c "psql -qtAc \"SELECT 1 FROM pg_roles WHERE rolname = 'gtt'\"" | grep -q 1 ||
        su postgres -c "psql -qc \"CREATE ROLE gtt LOGIN PASSWORD 'gtt'\" && createdb -O gtt gtt"
    PGPASSWORD=gtt psql -h 127.0.0.1 -U gtt -d gtt -q -v ON_ERROR_STOP=1 -f src/Schema.sql -f stubs/StubData.sql 2>&1 | grep -v NOTICE || true
}

stop() {
    local f
    for f in run/fastcgi.pid run/nginx.pid; do
        [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null || true
        rm -f "$f"
    done
}

start() {
    install
    database
    dotnet build src/App.vbproj -nologo -v q -clp:ErrorsOnly
    stop
    mkdir -p run
    setsid fastcgi-mono-server4 /applications=/:"$ROOT/site" /socket=tcp:127.0.0.1:9000 >run/fastcgi.log 2>&1 &
    echo $! >run/fastcgi.pid
    nginx -p "$ROOT/run/" -c "$ROOT/host/nginx.conf"
    for _ in $(seq 60); do
        curl -sf -o /dev/null "$SITE/Login.aspx" && break
        sleep 1
    done
    echo "Sign in (users ADMIN, with all rights, and CLERK, with none; hospital H01; lab L01, or L02 without WorkList# and Sample#):"
    echo "  $SITE/Login.aspx"
    echo "The page on each stand-in bill:"
    local bill
    for bill in 1001 1002 1003 1004 1005 1006 1007; do
        echo "  $SITE/LabResult/GTTResultEntry.aspx?BmcSlno=$bill&bmcCnt=1&PdCode=GTT&Ptype=$([ $bill = 1003 ] && echo VIP || echo General)"
    done
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        start
        status=0
        dotnet test tests/Tests.vbproj -nologo -v q | tee run/test.log || status=$?
        stop
        sed -nE 's/.*Failed: +([0-9]+), Passed: +([0-9]+).*/\2 passed, \1 failed/p' run/test.log
        exit $status ;;
    *) echo "usage: bash run.sh start|test|stop" >&2; exit 2 ;;
esac
