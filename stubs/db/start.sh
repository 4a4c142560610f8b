#!/bin/bash
# Starts the PostgreSQL stand-in for MT1050's Oracle server: a cluster of its own on
# 127.0.0.1:54321 (trust on loopback), role and database mt1050, schema and sample data loaded
# once. Run as root; the cluster runs as the postgres OS user. Safe to run again.
set -e
DIR=$(cd "$(dirname "$0")" && pwd)
PGDATA=/tmp/mt1050-pgdata
PORT=54321
BIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
AS_PG="runuser -u postgres --"
PSQL="$BIN/psql -h 127.0.0.1 -p $PORT -U postgres -v ON_ERROR_STOP=1 -qtA"

if [ ! -f "$PGDATA/PG_VERSION" ]; then
    rm -rf "$PGDATA"
    install -d -o postgres -g postgres -m 700 "$PGDATA"
    $AS_PG "$BIN/initdb" -D "$PGDATA" -U postgres -A trust -E UTF8 --locale=C >/dev/null
    cat >> "$PGDATA/postgresql.conf" <<CONF
listen_addresses = '127.0.0.1'
port = $PORT
unix_socket_directories = '$PGDATA'
CONF
fi
if ! $AS_PG "$BIN/pg_ctl" -D "$PGDATA" status >/dev/null 2>&1; then
    $AS_PG "$BIN/pg_ctl" -D "$PGDATA" -l "$PGDATA/server.log" -w start >/dev/null
fi

if [ -z "$($PSQL -d postgres -c "SELECT 1 FROM pg_roles WHERE rolname = 'mt1050'")" ]; then
    $PSQL -d postgres -c "CREATE ROLE mt1050 LOGIN"
fi
if [ -z "$($PSQL -d postgres -c "SELECT 1 FROM pg_database WHERE datname = 'mt1050'")" ]; then
    $PSQL -d postgres -c "CREATE DATABASE mt1050 OWNER mt1050 ENCODING 'UTF8'"
fi
if [ -z "$($PSQL -d mt1050 -c "SELECT 1 FROM pg_tables WHERE tablename = 'msg_mst'")" ]; then
    $PSQL -U mt1050 -d mt1050 -1 -f "$DIR/schema.sql" -f "$DIR/data.sql"
fi
echo "PostgreSQL ready on 127.0.0.1:$PORT (database mt1050)"
