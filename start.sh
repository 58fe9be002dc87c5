#!/usr/bin/env bash
# Starts the database, builds the site and serves it on http://127.0.0.1:8080/ through
# fastcgi-mono-server4 (site root src/) and nginx; returns once the page answers.
# Their logs and pid files are in run/; stop.sh stops them, and a new start stops the old ones first.
set -euo pipefail
cd "$(dirname "$0")"
bash db/start.sh
dotnet build src/App.vbproj
bash stop.sh
mkdir -p run/temp
setsid fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 > run/fastcgi.log 2>&1 < /dev/null &
echo $! > run/fastcgi.pid
nginx -c "$PWD/nginx.conf" -p "$PWD/run/"
for _ in $(seq 60); do
  curl -fso /dev/null "http://127.0.0.1:8080/NS/PhysExamTreatmentPlan.aspx?PT_NO=" && exit 0
  sleep 1
done
echo "the page did not answer; see run/fastcgi.log" >&2
exit 1
