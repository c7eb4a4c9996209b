#!/usr/bin/env bash
# Starts the local PostgreSQL (the SQL Server stand-in) and creates the database "controlconsumo"
# with the SQL Server functions (stubs/sqlserver.sql) and the program's schema, when they exist.
set -euo pipefail
cd "$(dirname "$0")/.."
ver=$(ls /usr/lib/postgresql | sort -n | tail -n1)
pg_lsclusters -h | grep -q "^$ver main" || pg_createcluster "$ver" main >/dev/null
pg_ctlcluster "$ver" main start 2>/dev/null || true
su postgres -c "psql -qc \"ALTER USER postgres PASSWORD 'postgres'\""
su postgres -c "dropdb --if-exists --force controlconsumo; createdb controlconsumo"
for f in stubs/sqlserver.sql 002_ControlConsumoLib/src/schema.sql; do
  [ -f "$f" ] && su postgres -c "psql -q -v ON_ERROR_STOP=1 -d controlconsumo -f $f" </dev/null >/dev/null
done
echo "database controlconsumo ready"
