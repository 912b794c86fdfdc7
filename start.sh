#!/bin/bash
# Starts PostgreSQL with the page's database, builds the site and serves it on http://127.0.0.1:8080/.
set -e
cd "$(dirname "$0")"
mkdir -p run
pg_ctlcluster 15 main start 2>/dev/null || pg_ctlcluster 15 main status >/dev/null
sql() { runuser -u postgres -- psql -qtAc "$1"; }
[ "$(sql "SELECT 1 FROM pg_roles WHERE rolname = 'pharmacy'")" = 1 ] || sql "CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy'"
[ "$(sql "SELECT 1 FROM pg_database WHERE datname = 'pharmacystore'")" = 1 ] || sql "CREATE DATABASE pharmacystore OWNER pharmacy"
db() { PGPASSWORD=pharmacy psql -qtA -h 127.0.0.1 -U pharmacy -d pharmacystore "$@"; }
[ "$(db -c "SELECT to_regclass('grn_batch')")" ] || db -f src/GRNSearch.sql
dotnet build src/App.vbproj -nologo -v q
pkill -f fastcgi-mono-server4 || true
nginx -p "$PWD/run" -c "$PWD/nginx.conf" -s stop 2>/dev/null || true
sleep 1
PATH="$PWD/stubs:$PATH" nohup fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 > run/fastcgi.log 2>&1 &
nginx -p "$PWD/run" -c "$PWD/nginx.conf"
for i in $(seq 60); do
    curl -sf -o /dev/null "http://127.0.0.1:8080/PharmacyStore/GRNSearchResult.aspx?slno=&itcode=" && exit 0
    sleep 1
done
echo "the page did not answer; see run/fastcgi.log" >&2; exit 1
