#!/usr/bin/env bash
# run.sh start | stop | test
#   start: builds the site and starts it on 127.0.0.1 (fastcgi-mono-server4 behind nginx, and the
#          SQL Server stand-in on the port of web.config's connection string), then prints its URL.
#   stop:  stops what start started.
#   test:  builds and starts the site on a new database, runs the tests against it, and stops it.
# Settings: HTTP_PORT (8080), FASTCGI_PORT (9000) and DATABASE, the stand-in's SQLite file
# (src/App_Data/PasswordGenerator.db), made from src/App_Data/PasswordGenerator.sql where it is missing.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
run=$root/.run
HTTP_PORT=${HTTP_PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
DATABASE=${DATABASE:-$root/src/App_Data/PasswordGenerator.db}
SQL_PORT=$(grep -o 'Data Source=127.0.0.1,[0-9]*' src/web.config | cut -d, -f2)
url=http://127.0.0.1:$HTTP_PORT/admin/passwordgenerator/edit.aspx

stop() {
  for pid in "$run"/*.pid; do
    [ -f "$pid" ] && kill "$(cat "$pid")" 2>/dev/null || true
    rm -f "$pid"
  done
}

start() {
  stop
  mkdir -p "$run"
  dotnet build src/App.vbproj -nologo -v quiet
  dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v quiet
  nohup mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe "$SQL_PORT" "$DATABASE" src/App_Data/PasswordGenerator.sql \
    > "$run/sqlserver.log" 2>&1 &
  echo $! > "$run/sqlserver.pid"
  cat > "$run/nginx.conf" <<CONF
daemon on;
pid $run/nginx.pid;
error_log $run/nginx.log;
events {}
http {
  access_log off;
  client_body_temp_path $run;
  fastcgi_temp_path $run;
  server {
    listen 127.0.0.1:$HTTP_PORT;
    root $root/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
    }
  }
}
CONF
  nohup fastcgi-mono-server4 --applications=/:"$root/src" --socket=tcp:127.0.0.1:"$FASTCGI_PORT" \
    > "$run/fastcgi.log" 2>&1 &
  echo $! > "$run/fastcgi.pid"
  nginx -c "$run/nginx.conf"
  for _ in $(seq 120); do
    curl -sf -o /dev/null "$url" && { echo "$url"; return; }
    sleep 1
  done
  echo "the site did not answer; see $run/fastcgi.log" >&2
  exit 1
}

case "${1:-}" in
  start) start ;;
  stop) stop ;;
  test)
    trap stop EXIT
    DATABASE=$run/test.db
    rm -f "$DATABASE"
    start
    SITE_URL=$url dotnet test tests/App.Tests/App.Tests.vbproj -nologo
    ;;
  *) echo "usage: bash run.sh start|stop|test" >&2; exit 2 ;;
esac
