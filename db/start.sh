#!/usr/bin/env bash
# Starts a local PostgreSQL cluster for the program when none answers on the port of the
# connection string in src/App.config, and loads db/schema.sql into the program's database when
# that database does not exist yet. The cluster's data lives in $CATALOGUE_PGDATA (out of git).
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
conn=$(sed -n 's/.*name="Catalogue" connectionString="\([^"]*\)".*/\1/p' "$here/../src/App.config")
port=$(sed -n 's/.*Port=\([0-9]*\).*/\1/p' <<<"$conn")
db=$(sed -n 's/.*Database=\([^;]*\).*/\1/p' <<<"$conn")
data=${CATALOGUE_PGDATA:-/tmp/catalogue-pgdata}
bin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
as_pg() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }
if ! pg_isready -q -h localhost -p "$port"; then
  if [ ! -s "$data/PG_VERSION" ]; then
    mkdir -p "$data"; [ "$(id -u)" = 0 ] && chown postgres "$data"
    as_pg "$bin/initdb" -D "$data" -U postgres --auth=trust -E UTF8 >/dev/null
  fi
  as_pg "$bin/pg_ctl" -D "$data" -o "-p $port -k /tmp" -l "$data/log" -w start >/dev/null
fi
if [ -z "$(psql -h localhost -p "$port" -U postgres -tAc "SELECT 1 FROM pg_database WHERE datname = '$db'")" ]; then
  createdb -h localhost -p "$port" -U postgres "$db"
  psql -q -v ON_ERROR_STOP=1 -h localhost -p "$port" -U postgres -d "$db" -f "$here/schema.sql"
fi
