#!/bin/sh
# Starts this machine's PostgreSQL and creates the role, the database PELTALIN_Protocols and its
# schema (src/Shielding.sql) where they are missing.
set -e
cd "$(dirname "$0")"
service postgresql start >/dev/null
until runuser -u postgres -- pg_isready -q; do sleep 1; done
asPostgres() { runuser -u postgres -- psql -qtA -v ON_ERROR_STOP=1 -c "$1"; }
asPostgres "SELECT 1 FROM pg_roles WHERE rolname = 'peltalin'" | grep -q 1 ||
    asPostgres "CREATE ROLE peltalin LOGIN PASSWORD 'peltalin'"
asPostgres "SELECT 1 FROM pg_database WHERE datname = 'PELTALIN_Protocols'" | grep -q 1 ||
    asPostgres 'CREATE DATABASE "PELTALIN_Protocols" OWNER peltalin'
PGPASSWORD=peltalin psql -h localhost -U peltalin -d PELTALIN_Protocols -q -v ON_ERROR_STOP=1 -f src/Shielding.sql
