#!/usr/bin/env bash
# Starts Debian's PostgreSQL cluster (the stand-in for the Oracle server), makes the role mate, the pre-update
# database mate_seed from seed.sql (the tests copy it), and the program's database mate as a copy of it
# when there is none yet. Run as root.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
read -r ver name _ < <(pg_lsclusters -h | head -n 1)
pg_ctlcluster "$ver" "$name" status >/dev/null 2>&1 || pg_ctlcluster "$ver" "$name" start
sql() { runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 "$@"; }
sql -c "DO \$\$ BEGIN IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'mate') THEN CREATE ROLE mate LOGIN CREATEDB PASSWORD 'mate'; END IF; END \$\$;"
sql -c "SET client_min_messages = warning" -c "DROP DATABASE IF EXISTS mate_seed WITH (FORCE)"
sql -c "CREATE DATABASE mate_seed OWNER mate"
PGPASSWORD=mate psql -q -v ON_ERROR_STOP=1 -h localhost -U mate -d mate_seed -f "$here/seed.sql"
if [ -z "$(sql -tAc "SELECT 1 FROM pg_database WHERE datname = 'mate'")" ]; then
    sql -c "CREATE DATABASE mate OWNER mate TEMPLATE mate_seed"
fi
