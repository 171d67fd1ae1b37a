#!/usr/bin/env bash
# Builds and serves the site behind nginx, or runs the tests against it.
#   ./run.sh serve   build, then serve http://127.0.0.1:8080/ until Ctrl+C
#   ./run.sh test    build, serve on 127.0.0.1:8081 with a fresh database, run tests/, stop
set -euo pipefail
cd "$(dirname "$0")"
root=$(pwd)

build() {
    npm ci --no-audit --no-fund
    mkdir -p src/jqueryui/js src/jqueryui/css/cupertino src/CSS
    cp node_modules/jquery/jquery.js src/jqueryui/js/jquery-1.9.0.js
    # The package's first line is a CommonJS require, which a browser cannot run.
    tail -n +2 node_modules/jquery-ui/jquery-ui.js > src/jqueryui/js/jquery-ui-1.10.0.custom.js
    cp node_modules/jquery-ui/themes/cupertino/jquery-ui.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
    cp -r node_modules/jquery-ui/themes/cupertino/images src/jqueryui/css/cupertino/
    cp node_modules/jquery-datetimepicker/jquery.datetimepicker.css src/CSS/
    cp node_modules/jquery-datetimepicker/build/jquery.datetimepicker.full.js src/jqueryui/js/
    cp node_modules/php-date-formatter/js/php-date-formatter.js src/jqueryui/js/
    dotnet build src/App.vbproj -nologo -v q
    dotnet build stubs/SignIn.vbproj -nologo -v q
    cp stubs/Login.ashx src/Login.ashx
    [ -f src/App_Data/Theatre.db ] || sqlite3 src/App_Data/Theatre.db < src/App_Data/Theatre.sql
}

# start PORT FASTCGI_PORT: starts both servers in the background and waits for the site.
start() {
    mkdir -p .run/tmp
    sed -e "s/127.0.0.1:8080/127.0.0.1:$1/" -e "s/127.0.0.1:9000/127.0.0.1:$2/" conf/nginx.conf > .run/nginx.conf
    fastcgi-mono-server4 /applications=/:"$root"/src/ /socket=tcp:127.0.0.1:"$2" > .run/fastcgi.log 2>&1 &
    mono_pid=$!
    nginx -p "$root"/.run/ -c nginx.conf &
    nginx_pid=$!
    trap 'kill $mono_pid $nginx_pid 2>/dev/null || true' EXIT
    for _ in $(seq 60); do
        curl -s -o /dev/null "http://127.0.0.1:$1/Login.ashx" && return 0
        sleep 1
    done
    echo "the site did not start; see .run/fastcgi.log" >&2
    return 1
}

case "${1:-}" in
    serve)
        build
        start 8080 9000
        echo "Serving http://127.0.0.1:8080/ (Ctrl+C stops)"
        wait $nginx_pid
        ;;
    test)
        rm -f src/App_Data/Theatre.db
        build
        start 8081 9001
        SITE_URL=http://127.0.0.1:8081/ THEATRE_DB="$root"/src/App_Data/Theatre.db dotnet test tests/Tests.vbproj -nologo
        ;;
    *)
        echo "usage: $0 serve|test" >&2
        exit 2
        ;;
esac
