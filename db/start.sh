#!/usr/bin/env bash
# Starts the private PostgreSQL cluster that App.config names (127.0.0.1, port 54329, user
# postgres) and loads schema.sql when the database "clientes" is new. Safe to run again.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
bin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
data=/var/tmp/clientes-pgdata
port=54329
run() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }

if [ ! -s "$data/PG_VERSION" ]; then
  mkdir -p "$data"
  [ "$(id -u)" = 0 ] && chown postgres: "$data"
  run "$bin/initdb" -D "$data" -U postgres --auth=trust -E UTF8 --locale=C.UTF-8 > /dev/null
fi
if ! run "$bin/pg_ctl" -D "$data" status > /dev/null 2>&1; then
  run "$bin/pg_ctl" -D "$data" -l "$data/server.log" -w \
    -o "-c listen_addresses=127.0.0.1 -p $port -k /tmp" start > /dev/null
fi
psql=("$bin/psql" -h 127.0.0.1 -p "$port" -U postgres -v ON_ERROR_STOP=1 -q)
if [ -z "$(run "${psql[@]}" -tAc "SELECT 1 FROM pg_database WHERE datname = 'clientes'")" ]; then
  run "${psql[@]}" -c "CREATE DATABASE clientes"
  run "${psql[@]}" -d clientes < "$here/schema.sql"
fi
echo "clientes database ready on 127.0.0.1:$port"
