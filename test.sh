#!/usr/bin/env bash
# Builds the site, serves a fresh copy of it (a new database) on 127.0.0.1:$TEST_PORT (8081 unless set),
# runs the tests against it over HTTP, and stops it.
set -euo pipefail
cd "$(dirname "$0")"
export PORT=${TEST_PORT:-8081} SITE=$(mktemp -d)
cp -r site/. "$SITE"
rm -f "$SITE/App_Data/CRM.db"
./start.sh & server=$!
trap 'kill $server 2>/dev/null || true; wait; rm -rf "$SITE"' EXIT
for i in $(seq 120); do
    curl -sf -o /dev/null "http://127.0.0.1:$PORT/CRM/CRMIssue.aspx" && break
    kill -0 $server; sleep 1
done
CRM_URL=http://127.0.0.1:$PORT CRM_SITE=$SITE dotnet test tests/CRMIssue.Tests.vbproj
