#!/usr/bin/env bash
# Serves src/ with fastcgi-mono-server4 behind nginx on 127.0.0.1:$PORT (8080; fastcgi on the port after it).
#   bash serve.sh        builds, makes the SQLite database when it is missing, starts both servers and prints the page's address
#   bash serve.sh test   the same on a fresh database, then runs the tests and stops the servers it started
set -euo pipefail
cd "$(dirname "$0")"
export PORT=${PORT:-8080}
run=$PWD/.run
db=src/App_Data/App.db
page=http://127.0.0.1:$PORT/Radiology/RadiologyPendingRequisition.aspx
mkdir -p "$run"
dotnet build src/App.vbproj -nologo -v q
if [ "${1:-}" = test ]; then rm -f "$db"; fi
if [ ! -f "$db" ]; then cat src/App_Data/Schema.sql src/App_Data/Example.sql | sqlite3 "$db"; fi

cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
user $(id -un) $(id -gn);
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$PORT;
        location /javascript/ { alias /usr/share/javascript/; }
        location / {
            root $PWD/src;
            include /etc/nginx/fastcgi.conf;
            fastcgi_pass 127.0.0.1:$((PORT + 1));
        }
    }
}
CONF
setsid fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:$((PORT + 1)) > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/servers.pid"
setsid nginx -c "$run/nginx.conf" -g 'daemon off;' > "$run/nginx.log" 2>&1 &
echo $! >> "$run/servers.pid"

stop() { kill $(cat "$run/servers.pid") 2>/dev/null || true; }
up=
for _ in $(seq 120); do
    case $(curl -s -o /dev/null -w '%{http_code}' "$page" || true) in 200 | 302) up=1; break ;; esac
    sleep 1
done
if [ -z "$up" ]; then
    echo "The page does not answer; see $run/*.log" >&2
    stop
    exit 1
fi

if [ "${1:-}" = test ]; then
    trap 'stop; rm -f "$db"' EXIT
    dotnet test tests/Tests.vbproj
else
    echo "Serving $page (sign in with any user code and the outlet OUT01); stop with: kill \$(cat .run/servers.pid)"
fi
