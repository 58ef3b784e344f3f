#!/usr/bin/env bash
# Starts the local PostgreSQL cluster and creates the database "cas" anew from src/schema.sql
# and the sample rows in stubs/sample-data.sql. Run as root.
set -euo pipefail
cd "$(dirname "$0")/.."
version=$(ls /etc/postgresql | sort -n | tail -n 1)
pg_ctlcluster "$version" main start 2>/dev/null || pg_ctlcluster "$version" main status >/dev/null
as_postgres() { su postgres -c "psql -v ON_ERROR_STOP=1 -q $*"; }
as_postgres "-c \"DROP DATABASE IF EXISTS cas WITH (FORCE)\""
as_postgres "-c \"DROP ROLE IF EXISTS cas\" -c \"CREATE ROLE cas LOGIN PASSWORD 'cas'\" -c \"CREATE DATABASE cas OWNER cas\""
PGPASSWORD=cas psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U cas -d cas -f src/schema.sql -f stubs/sample-data.sql
echo "database cas ready on 127.0.0.1:5432"
