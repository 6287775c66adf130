#!/bin/bash
# ./site.sh start: serves the site at http://127.0.0.1:8080/ (./site.sh stop stops it).
# ./site.sh test: the same on port 8090, runs the tests against it, then stops it.
set -e
cd "$(dirname "$0")"
root=$PWD
port=8080
[ "$1" = test ] && port=8090
run=$root/run/$port

stop() {
    [ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" || true
    [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" || true
    rm -f "$run"/*.pid
}

start() {
    pg_ctlcluster 15 main status > /dev/null || pg_ctlcluster 15 main start
    runuser -u postgres -- psql -qc "CREATE USER sitelocations PASSWORD 'sitelocations'" 2> /dev/null || true
    runuser -u postgres -- createdb -O sitelocations sitelocations 2> /dev/null || true
    PGPASSWORD=sitelocations psql -q -h 127.0.0.1 -U sitelocations -f src/App_Data/schema.sql sitelocations
    dotnet build src/App.vbproj
    stop
    mkdir -p "$run/tmp"
    sed "s/@PORT@/$port/; s/@FASTCGI_PORT@/$((port + 1))/; s|@ROOT@|$root/src|" nginx.conf > "$run/nginx.conf"
    PATH=$root/stubs:$PATH MONO_IOMAP=all setsid fastcgi-mono-server4 /applications=/:"$root/src" \
        /socket=tcp:127.0.0.1:$((port + 1)) > "$run/fastcgi.log" 2>&1 < /dev/null &
    echo $! > "$run/fastcgi.pid"
    nginx -p "$run" -c "$run/nginx.conf" -e "$run/error.log"
    until (exec 3<> "/dev/tcp/127.0.0.1/$((port + 1))") 2> /dev/null; do sleep 1; done
    echo "Site at http://127.0.0.1:$port/add.aspx"
}

case "$1" in
    start) start ;;
    stop) stop ;;
    test)
        start
        status=0
        SITE_URL=http://127.0.0.1:$port dotnet test tests || status=$?
        stop
        exit $status ;;
    *) echo "usage: $0 start|stop|test" >&2; exit 2 ;;
esac
