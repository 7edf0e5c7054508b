#!/bin/bash
# Stops what build/start.sh started (by pid): nginx and fastcgi-mono-server4. PostgreSQL keeps running.
cd "$(dirname "$0")/.."
for p in run/nginx.pid.launcher run/fastcgi.pid; do
  [ -f $p ] && kill $(cat $p) 2>/dev/null; rm -f $p
done
sleep 1
echo stopped
