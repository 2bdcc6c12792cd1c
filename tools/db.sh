#!/bin/sh
# Sets up the database that stands in for the ERP's SQL Server databases: starts the local
# PostgreSQL 15 cluster (installs PostgreSQL when missing), creates role and database jkoptdetal
# (password jkoptdetal) on 127.0.0.1:5432 if absent, and reloads the ERP stand-in database with
# its demo data and the add-on's own objects (dropped and recreated, so every run starts from
# the same data). Run as root (or as a user that may sudo to postgres).
set -e
# The PostgreSQL tools need a locale that exists; the SQL files are UTF-8.
export LC_ALL=C.UTF-8 PGCLIENTENCODING=UTF8
ROOT=$(cd "$(dirname "$0")/.." && pwd)
if [ "$(id -u)" = 0 ]; then AS_PG="runuser -u postgres --"; else AS_PG="sudo -u postgres"; fi

if ! command -v pg_ctlcluster >/dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y postgresql
fi
pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
i=0; until pg_isready -q -h 127.0.0.1 -p 5432; do i=$((i+1)); [ $i -gt 60 ] && { echo "PostgreSQL not ready" >&2; exit 1; }; sleep 0.5; done

cd /
$AS_PG psql -q -v ON_ERROR_STOP=1 -d postgres <<'SQL'
SELECT 'CREATE ROLE jkoptdetal LOGIN PASSWORD ''jkoptdetal''' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'jkoptdetal')\gexec
SELECT 'CREATE DATABASE jkoptdetal OWNER jkoptdetal ENCODING ''UTF8'' TEMPLATE template0' WHERE NOT EXISTS (SELECT FROM pg_database WHERE datname = 'jkoptdetal')\gexec
SQL

cd "$ROOT"
PGPASSWORD=jkoptdetal psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p 5432 -U jkoptdetal -d jkoptdetal \
  -f stubs/SqlServer/ErpDatabase.sql -f 003_JKOPTDetal/src/Sql/JKOPTDetal.sql
echo "Database jkoptdetal ready on 127.0.0.1:5432"
