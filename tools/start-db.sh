#!/bin/bash
# Starts the database of the Management Console: PostgreSQL (a cluster of its own under /tmp), the database made
# from 008_DispoCalcManagementConsole/database/schema.sql when it is not there yet, and the SQL Server stand-in
# (stubs/SqlServer, a TDS front end to PostgreSQL) on 127.0.0.1. Builds nothing; safe to run again.
# usage: tools/start-db.sh [path/to/SqlServerStandIn.exe] [--env]
#   prints the connection string for System.Data.SqlClient; with --env prints export lines for eval instead.
# settings (environment): PGDIR (cluster folder), PGPORT, DB_NAME, TDS_PORT
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
ENV=0; EXE=""
for a in "$@"; do if [ "$a" = "--env" ]; then ENV=1; else EXE="$a"; fi; done
PGBIN=$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)
PGDIR=${PGDIR:-/tmp/dispocalc-pg}
PGPORT=${PGPORT:-54329}
DB_NAME=${DB_NAME:-dispocalc}
TDS_PORT=${TDS_PORT:-14330}
SCHEMA="$ROOT/008_DispoCalcManagementConsole/database/schema.sql"
[ -n "$EXE" ] || EXE=$(ls "$ROOT"/stubs/SqlServer/bin/*/net48/SqlServerStandIn.exe 2>/dev/null | head -1)
log() { echo "start-db: $*" >&2; }
# run PostgreSQL tools as user postgres when we are root
as_pg() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }

[ -x "$PGBIN/initdb" ] || { log "PostgreSQL not found under /usr/lib/postgresql"; exit 1; }
if [ ! -f "$PGDIR/PG_VERSION" ]; then
  mkdir -p "$PGDIR"; [ "$(id -u)" = 0 ] && chown postgres "$PGDIR"
  log "initdb $PGDIR"
  as_pg "$PGBIN/initdb" -D "$PGDIR" -U postgres -A trust -E UTF8 --locale=C.UTF-8 >/dev/null
fi
if ! as_pg "$PGBIN/pg_ctl" -D "$PGDIR" status >/dev/null 2>&1; then
  log "starting PostgreSQL on port $PGPORT"
  as_pg "$PGBIN/pg_ctl" -D "$PGDIR" -l "$PGDIR/server.log" -w \
    -o "-p $PGPORT -k $PGDIR -c listen_addresses=127.0.0.1" start >/dev/null
fi
PSQL=("$PGBIN/psql" -h 127.0.0.1 -p "$PGPORT" -U postgres -v ON_ERROR_STOP=1 -q)
# the master (topology) database and its content database, both from the schema
for db in "$DB_NAME" "${DB_NAME}_content"; do
  if [ -z "$(echo "select 1 from pg_database where datname = :'db'" | "${PSQL[@]}" -d postgres -tA -v db="$db")" ]; then
    log "creating database $db from $SCHEMA"
    echo 'create database :"db"' | "${PSQL[@]}" -d postgres -v db="$db"
    "${PSQL[@]}" -d "$db" -f "$SCHEMA" >/dev/null || { echo 'drop database :"db"' | "${PSQL[@]}" -d postgres -v db="$db"; exit 1; }
    # the content database the master lists is on this stand-in
    echo "update cerp_admin.contentdatabases set server_name = :'srv'" | "${PSQL[@]}" -d "$db" -v srv="127.0.0.1,$TDS_PORT" >/dev/null
  fi
done

PGCS="Host=127.0.0.1;Port=$PGPORT;Username=postgres;Database=$DB_NAME"
if ! (exec 3<>/dev/tcp/127.0.0.1/$TDS_PORT) 2>/dev/null; then
  [ -f "$EXE" ] || { log "SqlServerStandIn.exe not found (build stubs/SqlServer/SqlServer.vbproj)"; exit 1; }
  log "starting the SQL Server stand-in $EXE on port $TDS_PORT"
  MONO_IOMAP=all nohup mono "$EXE" --port "$TDS_PORT" --postgres "$PGCS" >"/tmp/dispocalc-sqlserver-$TDS_PORT.log" 2>&1 &
  for i in $(seq 1 100); do (exec 3<>/dev/tcp/127.0.0.1/$TDS_PORT) 2>/dev/null && break; sleep 0.2; done
  (exec 3<>/dev/tcp/127.0.0.1/$TDS_PORT) 2>/dev/null || { log "stand-in did not start, see /tmp/dispocalc-sqlserver-$TDS_PORT.log"; exit 1; }
fi
CS="Data Source=127.0.0.1,$TDS_PORT;Initial Catalog=$DB_NAME;User Id=sa;Password=sa"
if [ $ENV = 1 ]; then
  echo "export DISPOCALC_SQLSERVER='127.0.0.1,$TDS_PORT' DISPOCALC_DATABASE='$DB_NAME' DISPOCALC_CONNECTIONSTRING='$CS' CERP_TEST_SQLSERVER='$CS'"
else
  echo "$CS"
fi
