#!/usr/bin/env bash
# The site's commands: install | build | start | stop | test
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/run

install() {
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends curl mariadb-server nginx-light \
        mono-fastcgi-server4 libmono-system-web-extensions4.0-cil libmono-system-web-services4.0-cil libmono-system-data4.0-cil \
        chromium chromium-driver
    npm ci --no-audit --no-fund
    dotnet restore src/App.vbproj
    dotnet restore stubs/Stubs.vbproj
    dotnet restore tests/Tests.vbproj
}

build() {
    dotnet build src/App.vbproj --nologo -v q
    dotnet build stubs/Stubs.vbproj --nologo -v q
    # Front-end libraries from node_modules, to the paths the page loads.
    local n=node_modules
    mkdir -p src/js/mylibs src/css src/privado/source src/privado/img
    cp $n/jquery/tmp/jquery.js src/js/jquery-1.8.2.min.js
    cp $n/jquery-ui-dist/jquery-ui.min.js src/js/jquery-ui-1.8.24.custom.min.js
    cp $n/jquery-ui-dist/jquery-ui.min.css src/css/jquery-ui-1.8.24.custom.css
    cp -r $n/jquery-ui-dist/images src/css/
    cp $n/fancybox/dist/js/jquery.fancybox.pack.js $n/fancybox/dist/css/jquery.fancybox.css src/privado/source/
    cp $n/fancybox/dist/img/* src/privado/img/
    cp $n/jquery-ui-multiselect-widget/src/jquery.multiselect.js src/js/jquery.multiselect.js
    cp $n/jquery-ui-multiselect-widget/jquery.multiselect.css src/css/jquery.multiselect.css
    cp $n/maphilight/jquery.maphilight.js src/js/map.hilight.js
    cp $n/jgrowl/jquery.jgrowl.js src/js/mylibs/jquery.notifications.js
    cp $n/jgrowl/jquery.jgrowl.css src/css/notifications.css
}

start() {
    stop
    build
    mkdir -p "$RUN/tmp"
    if [ ! -d "$RUN/mysql" ]; then
        mariadb-install-db --no-defaults --datadir="$RUN/mysql" --user="$(id -un)" >"$RUN/mysql-install.log"
    fi
    mariadbd --no-defaults --datadir="$RUN/mysql" --socket="$RUN/mysql.sock" --pid-file="$RUN/mysql.pid" \
        --port=3306 --bind-address=127.0.0.1 --user="$(id -un)" --log-error="$RUN/mysql.log" &
    for _ in $(seq 60); do mariadb-admin --no-defaults --socket="$RUN/mysql.sock" -uroot ping >/dev/null 2>&1 && break; sleep 0.5; done
    mariadb --no-defaults --socket="$RUN/mysql.sock" -uroot < src/App_Data/clinica.sql
    fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:9000 >"$RUN/fastcgi.log" 2>&1 &
    echo $! > "$RUN/fastcgi.pid"
    nginx -p "$RUN/" -c "$ROOT/nginx.conf"
    for i in $(seq 120); do
        curl -sf -o /dev/null http://127.0.0.1:8080/login.aspx && break
        [ "$i" = 120 ] && { echo "The site did not answer; see run/*.log" >&2; exit 1; }
        sleep 1
    done
    echo "Site: http://127.0.0.1:8080/privado/pacienteconsulta.aspx"
    echo "Sign-in users (stand-in, see web.config): drlopez / lopez2026, drgarcia / garcia2026"
}

stop() {
    [ -f "$RUN/nginx.pid" ] && nginx -p "$RUN/" -c "$ROOT/nginx.conf" -s stop || true
    [ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null || true
    mariadb-admin --no-defaults --socket="$RUN/mysql.sock" -uroot shutdown 2>/dev/null || true
    rm -f "$RUN"/*.pid
}

test() {
    trap stop EXIT
    start
    dotnet test tests/Tests.vbproj --nologo
}

"${1:-start}"
