#!/usr/bin/env bash
# Builds the site, creates the database anew from the schema and the sample rows, and serves the
# site on 127.0.0.1: Mono's ASP.NET through fastcgi-mono-server4 behind nginx. Run as root.
#   bash scripts/start.sh         start (or restart); PORT=8080 by default, FASTCGI_PORT=9000
#   bash scripts/start.sh stop    stop the site
set -euo pipefail
cd "$(dirname "$0")/.."
top=$(pwd)
run="$top/obj/site"
port=${PORT:-8080}
fastcgi_port=${FASTCGI_PORT:-9000}

for pidfile in "$run/nginx.pid" "$run/fastcgi.pid"; do
    [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
    rm -f "$pidfile"
done
[ "${1:-}" = stop ] && exit 0

dotnet build stubs/Stubs.vbproj -nologo -v q
bash scripts/database.sh
mkdir -p "$run"
cat > "$run/nginx.conf" <<CONF
worker_processes 1;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 256; }
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$port;
        root $top/src;
        location = /jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css {
            alias /usr/share/javascript/jquery-ui-themes/cupertino/jquery-ui.css;
        }
        location /jqueryui/css/cupertino/ { alias /usr/share/javascript/jquery-ui-themes/cupertino/; }
        location /javascript/ { alias /usr/share/javascript/; }
        location /Scripts/ { }
        location ~* ^/img/[^/]+\.png$ { try_files /Img/placeholder.svg =404; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$fastcgi_port;
        }
    }
}
CONF
setsid fastcgi-mono-server4 --applications=/:"$top/src" --socket=tcp:127.0.0.1:"$fastcgi_port" \
    > "$run/fastcgi.log" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"
nginx -c "$run/nginx.conf"
for _ in $(seq 1 60); do
    curl -fs -o /dev/null "http://127.0.0.1:$port/Login.aspx" && break
    sleep 1
done
curl -fs -o /dev/null "http://127.0.0.1:$port/Login.aspx" || { echo "the site did not start: see $run" >&2; exit 1; }
echo "Serving: open http://127.0.0.1:$port/Login.aspx"
