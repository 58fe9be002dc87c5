#!/usr/bin/env bash
# Stops the fastcgi-mono-server4 and nginx that start.sh started.
cd "$(dirname "$0")"
[ -f run/nginx.pid ] && nginx -c "$PWD/nginx.conf" -p "$PWD/run/" -s stop
[ -f run/fastcgi.pid ] && kill "$(cat run/fastcgi.pid)" 2>/dev/null && rm run/fastcgi.pid
exit 0
