#!/usr/bin/env bash
# Starts the site on 127.0.0.1: MariaDB, fastcgi-mono-server4 and nginx, with their files in .run/.
#   ./run.sh          install what is missing, build, start, print the URL and serve until Ctrl-C
#   ./run.sh test     the same on a new database in .run/test, then run the tests in tests/ and stop
#   ./run.sh install  only install the Debian packages that are missing
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$(pwd)
RUN=$ROOT/.run
WEB_PORT=8080
FCGI_PORT=9001
DB_PORT=$(sed -n 's/.*Port=\([0-9]*\).*/\1/p' src/Web.config)  # set in the connection string
PACKAGES="mono-fastcgi-server4 nginx-light mariadb-server unixodbc odbc-mariadb"

install() {
  if ! dpkg -s $PACKAGES >/dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $PACKAGES
  fi
}

stop() {
  for pid in "$RUN"/*.pid; do
    [ -f "$pid" ] && kill "$(cat "$pid")" 2>/dev/null || true
    rm -f "$pid"
  done
  wait
}

wait_for() {
  for _ in $(seq 120); do "$@" >/dev/null 2>&1 && return; sleep 1; done
  echo "no answer: $*" >&2; return 1
}

start() {
  dotnet build src/App.vbproj
  mkdir -p "$RUN/tmp"
  local new=""
  if [ ! -d "$RUN/db" ]; then
    mariadb-install-db --user=root --datadir="$RUN/db" --auth-root-authentication-method=normal >"$RUN/db-install.log"
    new=1
  fi
  mariadbd --user=root --datadir="$RUN/db" --socket="$RUN/db.sock" --port="$DB_PORT" \
    --bind-address=127.0.0.1 --pid-file="$RUN/db.pid" --log-error="$RUN/db.log" &
  wait_for mariadb-admin --socket="$RUN/db.sock" ping
  [ -z "$new" ] || mariadb --socket="$RUN/db.sock" <schema.sql

  fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:$FCGI_PORT >"$RUN/fastcgi.log" 2>&1 &
  echo $! >"$RUN/fastcgi.pid"

  cat >"$RUN/nginx.conf" <<EOF
pid $RUN/nginx.pid;
error_log $RUN/nginx.log;
events {}
http {
  access_log off;
  client_body_temp_path $RUN/tmp;
  fastcgi_temp_path $RUN/tmp;
  server {
    listen 127.0.0.1:$WEB_PORT;
    root $ROOT/src;
    location / {
      fastcgi_pass 127.0.0.1:$FCGI_PORT;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
EOF
  nginx -c "$RUN/nginx.conf" -p "$RUN" -e "$RUN/nginx.log"
  export SITE_URL=http://127.0.0.1:$WEB_PORT
  wait_for curl -sf -o /dev/null "$SITE_URL/adminmain.aspx"
  echo "Site: $SITE_URL/adminmain.aspx"
}

case "${1:-}" in
  install) install ;;
  test) RUN=$RUN/test; rm -rf "$RUN"; install; trap stop EXIT; start; dotnet test tests/Tests.vbproj ;;
  *) install; trap stop EXIT; start; echo "Ctrl-C stops it."; wait ;;
esac
