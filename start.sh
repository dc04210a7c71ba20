#!/usr/bin/env bash
# Builds the site, prepares PostgreSQL, and serves the page through nginx and
# fastcgi-mono-server4 on 127.0.0.1 until Ctrl-C.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
RUN=$PWD/.run
mkdir -p "$RUN"

dotnet build src/App.vbproj -nologo -v quiet

pg_lsclusters -h | grep -q online || service postgresql start
as_postgres() { runuser -u postgres -- psql -tAq "$@"; }
[ "$(as_postgres -c "SELECT 1 FROM pg_roles WHERE rolname = 'cas'")" = 1 ] ||
    as_postgres -c "CREATE ROLE cas LOGIN PASSWORD 'cas'"
[ "$(as_postgres -c "SELECT 1 FROM pg_database WHERE datname = 'cas'")" = 1 ] ||
    as_postgres -c "CREATE DATABASE cas OWNER cas"
PGPASSWORD=cas PGOPTIONS="-c client_min_messages=warning" psql -h 127.0.0.1 -U cas -d cas -q -f db/schema.sql

sed -e "s|@PORT@|$PORT|; s|@FCGI_PORT@|$FCGI_PORT|; s|@ROOT@|$PWD/src|" nginx.conf > "$RUN/nginx.conf"
fastcgi-mono-server4 --applications=/:"$PWD/src" --socket=tcp:127.0.0.1:"$FCGI_PORT" > "$RUN/mono.log" 2>&1 &
MONO_PID=$!
nginx -p "$RUN" -c "$RUN/nginx.conf" -g 'daemon off;' &
NGINX_PID=$!
trap 'kill $NGINX_PID $MONO_PID 2>/dev/null; wait' INT TERM EXIT
echo "Sign in at http://127.0.0.1:$PORT/Login.aspx (Ctrl-C stops)"
wait
