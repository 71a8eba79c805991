#!/usr/bin/env bash
# Builds the site, makes its database from the schema when absent, and serves it with
# fastcgi-mono-server4 behind nginx on 127.0.0.1.
#   ./site.sh start   build and start; prints the page's address (PORT, default 8080)
#   ./site.sh stop    stop what start started
#   ./site.sh test    start, run the tests against the site, stop; non-zero on a failure
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
site=$root/002_WebSite/src
run=$root/.run
port=${PORT:-8080}
fastcgi_port=${FASTCGI_PORT:-9000}
address=http://127.0.0.1:$port/default.aspx

start() {
    dotnet build "$root/Backend.slnx"
    [ -f "$site/App_Data/backend.db" ] || sqlite3 "$site/App_Data/backend.db" < "$site/App_Data/schema.sql"
    mkdir -p "$run/temp"
    cat > "$run/nginx.conf" <<EOF
pid "$run/nginx.pid";
user $(id -un) $(id -gn);
error_log "$run/nginx-error.log";
events {}
http {
    access_log off;
    client_body_temp_path "$run/temp/body";
    fastcgi_temp_path "$run/temp/fastcgi";
    proxy_temp_path "$run/temp/proxy";
    uwsgi_temp_path "$run/temp/uwsgi";
    scgi_temp_path "$run/temp/scgi";
    server {
        listen 127.0.0.1:$port;
        root "$site";
        location / {
            fastcgi_pass 127.0.0.1:$fastcgi_port;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
EOF
    fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:"$fastcgi_port" > "$run/fastcgi.log" 2>&1 &
    echo $! > "$run/fastcgi.pid"
    nginx -p "$run" -c "$run/nginx.conf"
    # The first request compiles the markup, so the site may take a while to answer.
    for _ in $(seq 120); do
        if curl -sf -o /dev/null "$address"; then
            echo "The site is at $address"
            return 0
        fi
        sleep 1
    done
    echo "The site did not answer at $address; see $run" >&2
    stop
    return 1
}

stop() {
    [ -f "$run/nginx.pid" ] && nginx -p "$run" -c "$run/nginx.conf" -s stop || true
    [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
    rm -f "$run/nginx.pid" "$run/fastcgi.pid"
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        trap stop EXIT
        start
        runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
        SITE_ADDRESS=$address mono "$runner" "$root/tests/bin/WebSite.Tests.dll"
        ;;
    *) echo "usage: $0 start|stop|test" >&2; exit 2 ;;
esac
