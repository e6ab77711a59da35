#!/usr/bin/env bash
# ./run.sh        builds, starts PostgreSQL, creates the database with the demo data, serves the site on
#                 http://127.0.0.1:$PORT/ (mono-fastcgi-server4 behind nginx) until Ctrl-C; stopping stops all.
# ./run.sh test   the same, then runs the tests against it and stops.
set -euo pipefail
cd "$(dirname "$0")"
top=$(pwd)
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
export MONO_IOMAP=all
run=$top/run && mkdir -p "$run"

dotnet build src/App.vbproj -nologo -v q
dotnet build stubs/Stubs.vbproj -nologo -v q

stop() {
  [ -f "$run/nginx.pid" ] && nginx -p "$run" -c "$run/nginx.conf" -s quit 2>/dev/null || true
  [ -n "${fcgi:-}" ] && kill "$fcgi" 2>/dev/null && wait "$fcgi" 2>/dev/null || true
  pg_ctlcluster 15 main stop 2>/dev/null || true
}
trap stop EXIT
trap 'exit 130' INT TERM

echo "listen_addresses = '127.0.0.1'" > /etc/postgresql/15/main/conf.d/listen.conf
pg_ctlcluster 15 main stop >/dev/null 2>&1 || true
pg_ctlcluster 15 main start
runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 <<SQL
drop database if exists microscopy;
drop role if exists lab;
create role lab login password 'lab';
create database microscopy owner lab;
SQL
for f in db/schema.sql stubs/demo.sql; do
  PGPASSWORD=lab psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U lab -d microscopy -f "$f"
done

fastcgi-mono-server4 /applications=/:"$top/web" /socket=tcp:127.0.0.1:$FCGI_PORT /loglevels=Error >"$run/fastcgi.log" 2>&1 &
fcgi=$!
cat > "$run/nginx.conf" <<CONF
worker_processes 1;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:$PORT;
    root $top/web;
    location ~* ^/(bin|obj|App_Data)/ { return 404; }
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$FCGI_PORT;
    }
  }
}
CONF
nginx -p "$run" -c "$run/nginx.conf"
for i in $(seq 60); do curl -s -o /dev/null "http://127.0.0.1:$PORT/Login.aspx" && break; sleep 1; done

if [ "${1:-}" = test ]; then
  SITE_URL="http://127.0.0.1:$PORT/" dotnet test tests/Tests.vbproj -nologo
else
  echo "Open http://127.0.0.1:$PORT/Login.aspx (Ctrl-C stops the site)"
  wait "$fcgi"
fi
