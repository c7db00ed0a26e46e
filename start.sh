#!/usr/bin/env bash
# Builds the site, creates the database from db/schema.sql when the file is missing, starts
# Mono's FastCGI server with the web root site/ and nginx in front of it, both on 127.0.0.1,
# and prints the page's address. "bash start.sh stop" stops what the same settings started.
# Settings, from the environment:
#   EYEEXAM_PORT  the port nginx listens on                     (default 8080)
#   EYEEXAM_DB    the SQLite database file                      (default data/eyeexam.db)
#   EYEEXAM_LOG   the page's error log                          (default data/eyeexam.log)
#   EYEEXAM_RUN   the servers' configuration, socket, pids, logs (default /tmp/eyeexam-PORT)
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
port=${EYEEXAM_PORT:-8080}
run=$(realpath -m "${EYEEXAM_RUN:-/tmp/eyeexam-$port}")
EYEEXAM_DB=$(realpath -m "${EYEEXAM_DB:-$root/data/eyeexam.db}")
EYEEXAM_LOG=$(realpath -m "${EYEEXAM_LOG:-$root/data/eyeexam.log}")
export EYEEXAM_DB EYEEXAM_LOG

stop() {
  local pidfile
  for pidfile in "$run/nginx.pid" "$run/fastcgi.pid"; do
    if [ -f "$pidfile" ]; then
      kill "$(cat "$pidfile")" 2>/dev/null || true
      rm -f "$pidfile"
    fi
  done
}
if [ "${1:-}" = stop ]; then
  stop
  exit 0
fi

dotnet build "$root/src/App.vbproj" -nologo -v q -clp:NoSummary
dotnet build "$root/stubs/Stubs.vbproj" -nologo -v q -clp:NoSummary
mkdir -p "$(dirname "$EYEEXAM_DB")" "$(dirname "$EYEEXAM_LOG")" "$run"
[ -f "$EYEEXAM_DB" ] || sqlite3 "$EYEEXAM_DB" < "$root/db/schema.sql"

stop
rm -f "$run/fastcgi.sock"
nohup fastcgi-mono-server4 /applications=/:"$root/site" /socket=unix:"$run/fastcgi.sock" \
  /logfile="$run/fastcgi.log" > "$run/fastcgi.out" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"
for _ in $(seq 100); do [ -S "$run/fastcgi.sock" ] && break; sleep 0.2; done
# nginx's workers do not run as root: let them reach the socket.
chmod 666 "$run/fastcgi.sock"

cat > "$run/nginx.conf" <<CONF
worker_processes 1;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 64; }
http {
  access_log $run/nginx-access.log;
  client_body_temp_path $run/client_body;
  fastcgi_temp_path $run/fastcgi_temp;
  proxy_temp_path $run/proxy_temp;
  uwsgi_temp_path $run/uwsgi_temp;
  scgi_temp_path $run/scgi_temp;
  server {
    listen 127.0.0.1:$port;
    root $root/site;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass unix:$run/fastcgi.sock;
    }
  }
}
CONF
nginx -p "$run" -e "$run/nginx-error.log" -c "$run/nginx.conf" > /dev/null 2>&1 < /dev/null

page="http://127.0.0.1:$port/EMR/EyeExaminationOld.aspx"
for _ in $(seq 120); do
  code=$(curl -s -o /dev/null -w '%{http_code}' "$page" || true)
  case "$code" in 000|502|503|504) sleep 0.5 ;; *) echo "$page"; exit 0 ;; esac
done
echo "start.sh: the site did not answer at $page; see $run" >&2
exit 1
