#!/usr/bin/env bash
# Builds and starts the site as start.sh does, runs the tests against it, and stops it.
set -uo pipefail
cd "$(dirname "$0")"
export PORT=${PORT:-8080}
./start.sh &
SITE=$!
trap 'kill $SITE 2>/dev/null; wait $SITE' EXIT
for _ in $(seq 120); do
    curl -sf -o /dev/null "http://127.0.0.1:$PORT/Login.aspx" && break
    sleep 1
done
SITE_URL="http://127.0.0.1:$PORT" dotnet test tests/Tests.vbproj
