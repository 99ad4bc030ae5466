#!/usr/bin/env bash
# Drug Marking: ./run.sh start | stop | test
#   start  builds the site, loads the sample ward into PostgreSQL, starts fastcgi-mono-server4
#          behind nginx on 127.0.0.1 and prints the page's address
#   stop   stops nginx and the Mono server
#   test   start, the tests, stop
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/.run
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
PGCLUSTER=${PGCLUSTER:-15 main}
export MONO_IOMAP=all

build() {
    npm install --no-package-lock --no-audit --no-fund --silent
    mkdir -p site/js site/jqueryui/css/cupertino site/CSS
    cp node_modules/jquery/dist/jquery.js site/js/jquery.js
    # the package's build opens with a CommonJS require; the browser takes the global jQuery
    sed '1{/require(/d}' node_modules/jquery-ui/jquery-ui.js > site/js/jquery-ui.js
    cp node_modules/jquery-ui/themes/base/jquery-ui.css site/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
    cp -r node_modules/jquery-ui/themes/base/images site/jqueryui/css/cupertino/
    cp node_modules/jquery-datetimepicker/build/jquery.datetimepicker.full.min.js site/js/
    cp node_modules/jquery-datetimepicker/build/jquery.datetimepicker.min.css site/CSS/jquery.datetimepicker.css
    dotnet build stubs/Stubs.vbproj -nologo -v q
}

database() {
    pg_ctlcluster $PGCLUSTER status > /dev/null || pg_ctlcluster $PGCLUSTER start
    export PGOPTIONS='-c client_min_messages=warning'
    local psql="runuser -u postgres -- psql -q -v ON_ERROR_STOP=1"
    $psql -tAc "SELECT 1 FROM pg_roles WHERE rolname = 'drugmarking'" | grep -q 1 ||
        $psql -c "CREATE ROLE drugmarking LOGIN PASSWORD 'drugmarking'"
    $psql -tAc "SELECT 1 FROM pg_database WHERE datname = 'drugmarking'" | grep -q 1 ||
        $psql -c "CREATE DATABASE drugmarking OWNER drugmarking"
    $psql -d drugmarking -c "CREATE EXTENSION IF NOT EXISTS pgcrypto"
    PGPASSWORD=drugmarking psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U drugmarking -d drugmarking \
        -f db/schema.sql -f db/seed.sql
}

start() {
    stop
    build
    database
    mkdir -p "$RUN"
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/site" /socket=tcp:127.0.0.1:$FCGI_PORT \
        > "$RUN/fastcgi.log" 2>&1 &
    echo $! > "$RUN/fastcgi.pid"
    cat > "$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN/nginx-body;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/site;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
CONF
    nginx -p "$RUN" -e "$RUN/nginx-error.log" -c "$RUN/nginx.conf"
    for _ in $(seq 1 120); do
        if [ "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$PORT/Login.aspx")" = 200 ]; then
            echo "Drug Marking: http://127.0.0.1:$PORT/NS/DrugMarking.aspx?IpNo=IP0001&Pt_No=PT1001"
            return 0
        fi
        sleep 1
    done
    echo "the site did not answer; see $RUN/fastcgi.log" >&2
    return 1
}

stop() {
    [ -f "$RUN/nginx.pid" ] && nginx -p "$RUN" -e "$RUN/nginx-error.log" -c "$RUN/nginx.conf" -s stop 2> /dev/null || true
    [ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2> /dev/null || true
    rm -f "$RUN/nginx.pid" "$RUN/fastcgi.pid"
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        start
        trap stop EXIT
        SITE_URL="http://127.0.0.1:$PORT" dotnet test tests/DrugMarking.Tests.vbproj -nologo
        ;;
    *) echo "usage: ./run.sh start | stop | test" >&2; exit 2 ;;
esac
