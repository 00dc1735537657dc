#!/usr/bin/env bash
# Starts the SQL Server stand-in, the Mono FastCGI server and nginx; serves
# http://127.0.0.1:8080/Start.aspx until stopped (Ctrl+C or SIGTERM), then stops all three.
# Usage: ./start.sh [database file]   (default: data/Job2GoRenvania.db)
set -eu
root=$(cd "$(dirname "$0")" && pwd)
db=$(realpath -m "${1:-$root/data/Job2GoRenvania.db}")
run=$(mktemp -d)
[ -f "$root/src/bin/Job2GoRenvania.dll" ] && [ -f "$root/stubs/bin/SqlServerStandIn.dll" ] || dotnet build "$root/Job2GoRenvania.slnx" -v q
mkdir -p "$(dirname "$db")"
sed "s#RUN#$run#g; s#SITE#$root/src#g" "$root/nginx.conf" > "$run/nginx.conf"
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
dotnet "$root/stubs/bin/SqlServerStandIn.dll" "$db" "$root/src/App_Data/Job2GoRenvania.sql" &
MONO_IOMAP=all fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 &
nginx -c "$run/nginx.conf" &
wait
