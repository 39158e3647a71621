#!/bin/bash
# Stand-in for the SQL Server the program was written for: a local PostgreSQL 15
# on 127.0.0.1:5432 with the login role ralbetra/ralbetra. Idempotent; run as root.
# Usage: postgres.sh [DBNAME FILE...]  - also creates DBNAME (UTF8, owner ralbetra)
# when missing and then loads FILE... into it with psql -v ON_ERROR_STOP=1.
set -e
if ! command -v pg_ctlcluster >/dev/null || [ ! -x /usr/lib/postgresql/15/bin/postgres ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update
  apt-get install -y postgresql
fi
[ -d /etc/postgresql/15/main ] || pg_createcluster 15 main
mkdir -p /etc/postgresql/15/main/conf.d
echo "listen_addresses = '127.0.0.1'" > /etc/postgresql/15/main/conf.d/listen.conf
ready() { for i in $(seq 1 "$1"); do su postgres -c "cd / && PGCONNECT_TIMEOUT=3 psql -qAtc 'select 1'" >/dev/null 2>&1 && return; sleep 1; done; false; }
if ! pg_ctlcluster 15 main status >/dev/null 2>&1; then
  pg_ctlcluster 15 main start
fi
if ! ready 15; then   # a server that is said to run but refuses connections: start it afresh
  pg_ctlcluster 15 main stop -m immediate || true
  pg_ctlcluster 15 main start || true
  ready 30 || { pg_ctlcluster 15 main status; tail -n 20 /var/log/postgresql/postgresql-15-main.log; exit 1; }
fi
if [ "$(su postgres -c "cd / && psql -qAtc \"select 1 from pg_roles where rolname='ralbetra'\"")" != "1" ]; then
  su postgres -c "cd / && psql -q -c \"create role ralbetra login createdb password 'ralbetra'\""
fi
[ $# -ge 1 ] || exit 0
db="$1"; shift
if [ "$(su postgres -c "cd / && psql -qAtc \"select 1 from pg_database where datname='$db'\"")" != "1" ]; then
  su postgres -c "cd / && createdb -E UTF8 -T template0 -O ralbetra '$db'"
  for f in "$@"; do
    if ! PGPASSWORD=ralbetra psql -q -h 127.0.0.1 -U ralbetra -d "$db" -v ON_ERROR_STOP=1 -f "$f"; then
      su postgres -c "cd / && dropdb '$db'"   # so that the next run loads it again
      exit 1
    fi
  done
fi
