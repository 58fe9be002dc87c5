#!/usr/bin/env bash
# Starts the PostgreSQL cluster and makes the page's role, database and schema where they are missing.
# Run as root where Debian's postgresql is installed; running it again changes nothing.
set -euo pipefail
cd "$(dirname "$0")"
read -r version cluster _ status _ < <(pg_lsclusters -h | head -n 1)
[ "$status" = online ] || pg_ctlcluster "$version" "$cluster" start
sql() { su postgres -c "psql -tAc \"$1\""; }
[ "$(sql "SELECT 1 FROM pg_roles WHERE rolname = 'inpatient'")" = 1 ] || sql "CREATE ROLE inpatient LOGIN PASSWORD 'inpatient'"
[ "$(sql "SELECT 1 FROM pg_database WHERE datname = 'inpatient'")" = 1 ] || sql "CREATE DATABASE inpatient OWNER inpatient"
PGPASSWORD=inpatient PGOPTIONS="-c client_min_messages=warning" psql -q -h 127.0.0.1 -U inpatient -d inpatient -v ON_ERROR_STOP=1 -f schema.sql
