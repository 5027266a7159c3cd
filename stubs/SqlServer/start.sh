#!/bin/bash
# Stand-in for SQL Server: starts PostgreSQL in a folder of its own and the TDS server in front of it.
# Usage: stubs/SqlServer/start.sh [script.sql ...]   (the scripts are loaded, in order, into a new database)
#   Settings (environment): SQLSTANDIN_PORT (1433), SQLSTANDIN_PGPORT (54330), SQLSTANDIN_DATA (/tmp/sqlstandin),
#   SQLSTANDIN_DATABASE (Court), SQLSTANDIN_USER (sa), SQLSTANDIN_PASSWORD (CourtStandIn1).
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
PORT=${SQLSTANDIN_PORT:-1433}
PGPORT=${SQLSTANDIN_PGPORT:-54330}
DATA=$(realpath -m "${SQLSTANDIN_DATA:-/tmp/sqlstandin}")
DB=${SQLSTANDIN_DATABASE:-Court}
BIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)
as_pg() { if [ "$(id -u)" = 0 ]; then (cd / && runuser -u postgres -- "$@"); else "$@"; fi; }

mkdir -p "$DATA"
[ "$(id -u)" = 0 ] && chown postgres "$DATA"
if [ ! -f "$DATA/pg/PG_VERSION" ]; then
  as_pg "$BIN/initdb" -D "$DATA/pg" -U postgres --auth=trust -E UTF8 --locale=C.UTF-8 >/dev/null
fi
if ! as_pg "$BIN/pg_ctl" -D "$DATA/pg" status >/dev/null; then
  as_pg "$BIN/pg_ctl" -D "$DATA/pg" -l "$DATA/pg/postgresql.log" -w \
    -o "-p $PGPORT -k $DATA -c listen_addresses=127.0.0.1" start >/dev/null
fi

# (re)start the TDS server of this folder: the running one goes first
if [ -f "$DATA/sqlserver.pid" ] && kill -0 "$(cat "$DATA/sqlserver.pid")" 2>/dev/null; then
  kill "$(cat "$DATA/sqlserver.pid")"; sleep 0.5
fi
OUT="$DATA/bin"
dotnet build "$HERE/SqlServer.csproj" -v q -clp:ErrorsOnly -nologo -o "$OUT" >/dev/null
ARGS=(--port "$PORT" --pg "Host=127.0.0.1;Port=$PGPORT;Username=postgres" --database "$DB"
      --user "${SQLSTANDIN_USER:-sa}" --password "${SQLSTANDIN_PASSWORD:-CourtStandIn1}")
LOADS=(); for f in "$@"; do LOADS+=(--load "$f"); done
if [ $# -gt 0 ]; then
  dotnet "$OUT/SqlServer.dll" "${ARGS[@]}" "${LOADS[@]}" || echo "SQL Server stand-in: the scripts loaded with errors (above)" >&2
fi

nohup dotnet "$OUT/SqlServer.dll" "${ARGS[@]}" >"$DATA/sqlserver.log" 2>&1 &
PID=$!
echo $PID >"$DATA/sqlserver.pid"
for i in $(seq 1 60); do
  grep -q "listening" "$DATA/sqlserver.log" 2>/dev/null && break
  kill -0 $PID 2>/dev/null || break
  sleep 0.5
done
if ! kill -0 $PID 2>/dev/null || ! (exec 3<>/dev/tcp/127.0.0.1/"$PORT") 2>/dev/null; then
  echo "SQL Server stand-in did not start; see $DATA/sqlserver.log" >&2; cat "$DATA/sqlserver.log" >&2; exit 1
fi
echo "SQL Server stand-in on 127.0.0.1:$PORT (database $DB), PostgreSQL on 127.0.0.1:$PGPORT"
