#!/usr/bin/env bash
# ./run.sh start: builds the site, starts PostgreSQL with the schema and the site behind nginx, and
#                 prints the page's URL; Ctrl+C stops the site.
# ./run.sh test:  builds, starts what the tests need, runs them, and stops what it started.
# Settings: PORT (nginx, 8080), FASTCGI_PORT (the Mono FastCGI server, 9000).
set -euo pipefail
cd "$(dirname "$0")"
mode=${1:-start}
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
run=$(mktemp -d)
pids=()
stop() {
    [ ${#pids[@]} -eq 0 ] || kill "${pids[@]}" 2>/dev/null || true
    [ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
    [ -z "${pg_started:-}" ] || pg_ctlcluster 15 main stop
    rm -rf "$run"
}
trap stop EXIT

dotnet build src/App.vbproj -nologo -v q

# PostgreSQL with the project's role, database and schema.
if ! pg_ctlcluster 15 main status >/dev/null 2>&1; then
    pg_ctlcluster 15 main start
    pg_started=1
fi
su postgres -c "psql -qtAc \"SELECT 1 FROM pg_roles WHERE rolname = 'visitreopen'\"" | grep -q 1 ||
    su postgres -c "psql -qc \"CREATE ROLE visitreopen LOGIN PASSWORD 'visitreopen'\""
su postgres -c "psql -qtAc \"SELECT 1 FROM pg_database WHERE datname = 'visitreopen'\"" | grep -q 1 ||
    su postgres -c "createdb -O visitreopen visitreopen"
PGPASSWORD=visitreopen PGOPTIONS="-c client_min_messages=warning" psql -q -h 127.0.0.1 -U visitreopen -d visitreopen -v ON_ERROR_STOP=1 -f db/schema.sql

# The site: Mono's FastCGI server behind nginx, which also serves Debian's jQuery.
fastcgi-mono-server4 /applications=/:"$PWD/src/" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" >"$run/fastcgi.log" 2>&1 &
pids+=($!)
cat >"$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    server {
        listen 127.0.0.1:$PORT;
        root $PWD/src;
        location /javascript/ { alias /usr/share/javascript/; }
        location / {
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
        }
    }
}
CONF
nginx -c "$run/nginx.conf"
url="http://127.0.0.1:$PORT/OP/VisitReOpen.aspx"
for _ in $(seq 60); do curl -so /dev/null "$url" && break; sleep 1; done

if [ "$mode" = test ]; then
    SITE_URL="http://127.0.0.1:$PORT" dotnet test tests/Tests.vbproj -nologo
else
    echo "Visit Reopen: $url"
    wait
fi
