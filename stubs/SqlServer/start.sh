#!/bin/bash
# Starts the SQL Server stand-in: a PostgreSQL cluster of its own plus the TDS front end (SqlServer.vbproj).
# Usage: bash stubs/SqlServer/start.sh [--load FILE.sql] [--port N]  (a second copy: QT_PGDIR, QT_PGPORT, QT_OUT)
# Idempotent: a running cluster / stand-in is reused; --load recreates the database and loads the script.
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
ROOT="$(cd "$HERE/../.." && pwd)"
PGDIR=${QT_PGDIR:-/tmp/quadeto-pg}
PGPORT=${QT_PGPORT:-54329}
PORT=14330
DB=QuadeTo
LOAD=""
while [ $# -gt 0 ]; do
  case "$1" in
    --load) LOAD="$2"; shift 2;;
    --port) PORT="$2"; shift 2;;
    *) echo "unknown option $1"; exit 2;;
  esac
done
PGBIN=$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)
[ -x "$PGBIN/initdb" ] || { echo "postgresql is not installed (apt-get install postgresql)"; exit 1; }
RUNAS=""
[ "$(id -u)" = 0 ] && RUNAS="runuser -u postgres --"
# 1. the cluster
if [ ! -f "$PGDIR/PG_VERSION" ]; then
  mkdir -p "$PGDIR"; [ -n "$RUNAS" ] && chown postgres "$PGDIR"
  $RUNAS "$PGBIN/initdb" -D "$PGDIR" -U postgres -A trust -E UTF8 --locale=C.UTF-8 >/dev/null
fi
if ! $RUNAS "$PGBIN/pg_ctl" -D "$PGDIR" status >/dev/null 2>&1; then
  $RUNAS "$PGBIN/pg_ctl" -D "$PGDIR" -l "$PGDIR/server.log" -w \
    -o "-p $PGPORT -k /tmp -c listen_addresses=127.0.0.1" start >/dev/null
fi
PSQL="$PGBIN/psql -h 127.0.0.1 -p $PGPORT -U postgres -q"
# 2. the stand-in
OUT=${QT_OUT:-/tmp/quadeto-sqlserver}
dotnet build "$HERE/SqlServer.vbproj" -c Release -nologo -v q -p:BaseIntermediateOutputPath=$OUT/obj/ -p:OutputPath=$OUT/bin/ >$OUT.build.log 2>&1 \
  || { grep -E "error" $OUT.build.log | sort -u; exit 1; }
export QT_PG="Host=127.0.0.1;Port=$PGPORT;Username=postgres;Database=quadeto;Pooling=false;Include Error Detail=true"
NEW=0
DEFAULT_SQL="$ROOT/src/Database/QuadeTo.sql"
SUM=""; [ -f "$DEFAULT_SQL" ] && SUM=$(cat "$DEFAULT_SQL" "$HERE"/*.vb | md5sum | cut -d' ' -f1)
if [ -n "$LOAD" ] || [ -z "$($PSQL -tAc "select 1 from pg_database where datname='quadeto'")" ] \
   || { [ -n "$SUM" ] && [ "$SUM" != "$(cat "$PGDIR/quadeto.loaded" 2>/dev/null)" ]; }; then
  NEW=1
  [ -n "$LOAD" ] || LOAD="$DEFAULT_SQL"
fi
if [ "$NEW" = 1 ]; then
  # stop a running stand-in so nobody holds the database
  if [ -f $OUT.pid ] && kill -0 "$(cat $OUT.pid)" 2>/dev/null; then
    P=$(cat $OUT.pid); kill "$P"; for i in $(seq 1 50); do kill -0 "$P" 2>/dev/null || break; sleep 0.1; done
  fi
  rm -f $OUT.pid
  $PSQL -c "drop database if exists quadeto" -c "create database quadeto" >/dev/null 2>&1
  if [ -f "$LOAD" ]; then
    if dotnet $OUT/bin/SqlServer.dll --load "$LOAD"; then
      if [ "$LOAD" = "$DEFAULT_SQL" ]; then echo "$SUM" > "$PGDIR/quadeto.loaded"; else rm -f "$PGDIR/quadeto.loaded"; fi
    else
      echo "WARNING: some batches of $LOAD failed (listed above); the stand-in starts anyway"
      rm -f "$PGDIR/quadeto.loaded"
    fi
  else
    echo "note: $LOAD not found; database left empty"
  fi
fi
if ! ([ -f $OUT.pid ] && kill -0 "$(cat $OUT.pid)" 2>/dev/null); then
  nohup dotnet $OUT/bin/SqlServer.dll --port $PORT >$OUT.log 2>&1 &
  echo $! > $OUT.pid
fi
for i in $(seq 1 60); do
  (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && break
  sleep 0.5
done
(exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null || { echo "stand-in did not start; see $OUT.log"; exit 1; }
echo "SQL Server stand-in on 127.0.0.1,$PORT (database QuadeTo; PostgreSQL $PGDIR port $PGPORT); log $OUT.log"
echo "stop: kill \$(cat $OUT.pid); $RUNAS $PGBIN/pg_ctl -D $PGDIR stop"
