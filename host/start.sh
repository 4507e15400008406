#!/usr/bin/env bash
# Starts the site: fastcgi-mono-server4 serving src/ on a unix socket, behind nginx on
# 127.0.0.1:PORT. Usage: host/start.sh [PORT] [--fresh] (8080 when no port is given). Build
# first (README). Creates the database src/App_Data/ServiceEntry.db from the schema and the sample
# data when it is missing, or anew with --fresh. Runs until stopped (Ctrl+C or a TERM signal),
# then stops both servers.
set -eu
port=${1:-8080}
top=$(cd "$(dirname "$0")/.." && pwd)
db="$top/src/App_Data/ServiceEntry.db"
if [ "${2:-}" = "--fresh" ]; then rm -f "$db"; fi
if [ ! -f "$db" ]; then
  cat "$top/src/App_Data/ServiceEntry.sql" "$top/src/App_Data/SampleData.sql" | sqlite3 "$db"
fi
run="$top/run/$port"
rm -rf "$run" && mkdir -p "$run"
export MONO_IOMAP=all
# nginx's workers run as another user: they must be able to open mono's socket.
(umask 000; exec fastcgi-mono-server4 --applications=/:"$top/src" --socket=unix --filename="$run/mono.sock" \
    --logfile="$run/mono.log" --loglevels=Standard) &
mono_pid=$!
sed -e "s|@PORT@|$port|g" -e "s|@RUN@|$run|g" -e "s|@ROOT@|$top/src|g" "$top/host/nginx.conf" > "$run/nginx.conf"
nginx -c "$run/nginx.conf" -p "$run" -e "$run/nginx-error.log" &
nginx_pid=$!
trap 'kill $nginx_pid $mono_pid 2>/dev/null; wait' EXIT INT TERM
echo "Service Entry: http://127.0.0.1:$port/NS/ServiceEntry.aspx"
wait -n $mono_pid $nginx_pid
