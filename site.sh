#!/usr/bin/env bash
# Builds the site and serves src/ under ASP.NET on Mono (fastcgi-mono-server4 behind nginx) on
# 127.0.0.1:8080, with the Active Directory stand-in of stubs/. Needs root.
# Usage: ./site.sh start | stop | test    (test: start, run the tests, stop)
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
run=/tmp/portal-site
url="http://127.0.0.1:8080/admin/passwordresetportal/users/importad.aspx"

stop() {
    [ -f "$run/nginx.pid" ] && nginx -c "$run/nginx.conf" -s stop 2>/dev/null || true
    [ -f "$run/mono.pid" ] && kill "$(cat "$run/mono.pid")" 2>/dev/null || true
    rm -f "$run/mono.pid"
    bash "$root/stubs/active-directory.sh" stop
}

start() {
    stop
    dotnet build "$root/src/App.vbproj" -nologo -v:q
    bash "$root/stubs/active-directory.sh" start
    mkdir -p "$run"
    cat >"$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:8080;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:8081;
        }
    }
}
CONF
    (cd "$root/src" && exec fastcgi-mono-server4 /applications=/:"$root/src" \
        /socket=tcp:127.0.0.1:8081 >"$run/mono.log" 2>&1) &
    echo $! >"$run/mono.pid"
    nginx -c "$run/nginx.conf"
    for _ in $(seq 120); do
        [ "$(curl -s -o /dev/null -w '%{http_code}' "$url")" = 200 ] && echo "$url" && return 0
        sleep 0.5
    done
    echo "the page does not answer at $url (see $run/mono.log)" >&2
    return 1
}

test() {
    start
    trap stop EXIT
    dotnet test "$root/tests/App.Tests.vbproj"
}

"${1:?usage: $0 start|stop|test}"
