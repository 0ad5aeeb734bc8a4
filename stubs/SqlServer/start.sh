#!/bin/bash
# Starts the stand-in for Microsoft SQL Server: Debian's PostgreSQL behind a small TDS server.
# Idempotent; run as root. Usage: start.sh [port]   (default 14330)
set -e
PORT="${1:-14330}"
DIR="$(cd "$(dirname "$0")" && pwd)"
USER_NAME="$(id -un)"
PGDB="${SQLSTUB_PGDB:-selvidor}"
pg_ctlcluster 15 main start 2>/dev/null || pg_ctlcluster 15 main status >/dev/null
for i in $(seq 1 30); do su postgres -c "psql -qAtc 'select 1'" >/dev/null 2>&1 && break; sleep 1; done
su postgres -c "psql -qAtc \"select 1 from pg_roles where rolname='$USER_NAME'\"" | grep -q 1 ||
  su postgres -c "createuser -s '$USER_NAME'"
su postgres -c "psql -qAtc \"select 1 from pg_database where datname='$PGDB'\"" | grep -q 1 ||
  su postgres -c "createdb -O '$USER_NAME' '$PGDB'"
if (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null; then echo "SQL Server stand-in already listening on $PORT"; exit 0; fi
dotnet build "$DIR/SqlServer.vbproj" -c Release -o "$DIR/bin/out" -nologo -v q >"$DIR/build.log" 2>&1 || { cat "$DIR/build.log"; exit 1; }
SQLSTUB_PGDB="$PGDB" nohup dotnet "$DIR/bin/out/SqlServer.dll" "$PORT" >"$DIR/server.log" 2>&1 &
for i in $(seq 1 60); do
  (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && { echo "SQL Server stand-in listening on 127.0.0.1:$PORT"; exit 0; }
  sleep 0.5
done
echo "SQL Server stand-in did not start; see $DIR/server.log"; cat "$DIR/server.log"; exit 1
