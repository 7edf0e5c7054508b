#!/bin/bash
# Builds the program, lays out the site in run/site, starts PostgreSQL (database "8085", created and
# brought up to date from database/; FRESH_DB=1 makes it anew), fastcgi-mono-server4 and nginx on 127.0.0.1:8085 (SECURITY_PORT
# names another port, and so another database).
set -e
cd "$(dirname "$0")/.."
ROOT=$(pwd); RUN=$ROOT/run; PORT=${SECURITY_PORT:-8085}; FCGI=$((PORT + 1000))
build/stop.sh >/dev/null  # an instance this folder started before
build/build.sh
python3 build/layout.py
mkdir -p $RUN
# PostgreSQL
if ! pg_lsclusters -h | grep -q .; then pg_createcluster 15 main >/dev/null; fi
CL=$(pg_lsclusters -h | head -1 | awk '{print $1" "$2}')
pg_ctlcluster $CL start 2>/dev/null || true
for i in $(seq 30); do pg_isready -q && break; sleep 1; done
psql_() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -q "$@"; }
psql_ -tc "select 1 from pg_roles where rolname='dortenor'" | grep -q 1 || psql_ -c "create role dortenor login superuser password 'dortenor'"
[ "$FRESH_DB" = 1 ] && runuser -u postgres -- dropdb --if-exists --force "$PORT"
psql_ -tc "select 1 from pg_database where datname='$PORT'" | grep -q 1 || runuser -u postgres -- createdb -O dortenor "$PORT"
# The scripts are idempotent: a new database is created by them, an older one brought up to date.
shopt -s nullglob; for f in database/*.sql; do PGOPTIONS="-c client_min_messages=warning" PGPASSWORD=dortenor psql -h 127.0.0.1 -U dortenor -d "$PORT" -v ON_ERROR_STOP=1 -q -f "$f" >/dev/null; done
# web server
cat > $RUN/nginx.conf <<NG
daemon off;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 256; }
http {
  access_log $RUN/nginx-access.log;
  client_max_body_size 50m;
  server {
    listen 127.0.0.1:$PORT;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_index Default.aspx;
      fastcgi_pass 127.0.0.1:$FCGI;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
    root $RUN/site;
  }
}
NG
export MONO_IOMAP=all
# Print_pdf loads %SystemRoot%\fonts\Arial.ttf / arialbd.ttf: point SystemRoot at a folder holding DejaVu copies.
mkdir -p $RUN/winroot/fonts
cp /usr/share/fonts/truetype/dejavu/DejaVuSans.ttf $RUN/winroot/fonts/Arial.ttf
cp /usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf $RUN/winroot/fonts/arialbd.ttf
export SystemRoot=$RUN/winroot
nohup fastcgi-mono-server4 --applications=/:$RUN/site --socket=tcp:127.0.0.1:$FCGI > $RUN/fastcgi.log 2>&1 &
echo $! > $RUN/fastcgi.pid
nohup nginx -c $RUN/nginx.conf > $RUN/nginx.out 2>&1 &
echo $! > $RUN/nginx.pid.launcher
for i in $(seq 120); do
  code=$(curl -s -o $RUN/probe.html -w '%{http_code}' http://127.0.0.1:$PORT/Identify.aspx || true)
  [ "$code" != "000" ] && [ "$code" != "502" ] && break
  sleep 1
done
echo "Security is running at http://127.0.0.1:$PORT/"
