#!/bin/bash
# Starts the stand-in for Microsoft SQL Server: Debian's PostgreSQL behind a small TDS server.
# Idempotent; run as root. Usage: start.sh [port]   (default 14330; SQLSTUB_PGDB names the PostgreSQL database)
set -e
PORT="${1:-14330}"
DIR="$(cd "$(dirname "$0")" && pwd)"
PGDB="${SQLSTUB_PGDB:-selvidor}"
ROLE="$(id -un)"
command -v pg_ctlcluster >/dev/null || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq postgresql >/dev/null; }
pg_ctlcluster 15 main start >/dev/null 2>&1 || pg_ctlcluster 15 main status >/dev/null
for i in $(seq 1 30); do su postgres -c "psql -qAtc 'select 1'" >/dev/null 2>&1 && break; sleep 1; done
su postgres -c "psql -qAtc \"select 1 from pg_roles where rolname='$ROLE'\"" | grep -q 1 || su postgres -c "createuser -s '$ROLE'"
su postgres -c "psql -qAtc \"select 1 from pg_database where datname='$PGDB'\"" | grep -q 1 || su postgres -c "createdb -O '$ROLE' '$PGDB'"
if (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null; then echo "SQL Server stand-in already listening on 127.0.0.1:$PORT"; exit 0; fi
mkdir -p "$DIR/bin"
dotnet build "$DIR/SqlServer.vbproj" -c Release -o "$DIR/bin/build" -nologo -v q >"$DIR/bin/build.log" 2>&1 || { cat "$DIR/bin/build.log"; exit 1; }
# Each port runs its own copy, so a later build never overwrites a running server's files.
rm -rf "$DIR/bin/run-$PORT" && cp -r "$DIR/bin/build" "$DIR/bin/run-$PORT"
SQLSTUB_PGDB="$PGDB" nohup dotnet "$DIR/bin/run-$PORT/SqlServer.dll" "$PORT" >"$DIR/bin/server-$PORT.log" 2>&1 &
for i in $(seq 1 60); do
  (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && { echo "SQL Server stand-in listening on 127.0.0.1:$PORT"; exit 0; }
  sleep 0.5
done
echo "SQL Server stand-in did not start:"; cat "$DIR/bin/server-$PORT.log"; exit 1
