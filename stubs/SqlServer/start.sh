#!/bin/bash
# Stand-in for Microsoft SQL Server: starts the machine's PostgreSQL on 127.0.0.1, makes the role
# and the database that src/App.config names, and loads the catalog (katalog.sql) and the company
# database (firma.sql) where they are missing. Safe to run again.
set -e
cd "$(dirname "$0")"

polaczenie=$(grep -o 'connectionString="[^"]*"' ../../src/App.config)
wartosc() { echo "$polaczenie" | sed -n "s/.*$1=\([^;\"]*\).*/\1/p"; }
rola=$(wartosc Username); haslo=$(wartosc Password); baza=$(wartosc Database); port=$(wartosc Port)

if ! command -v pg_ctlcluster >/dev/null; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq postgresql >/dev/null
fi
read -r wersja klaster _ < <(pg_lsclusters -h | head -1)
pg_ctlcluster "$wersja" "$klaster" start 2>/dev/null || true

jako_postgres() { su postgres -c "psql -p $port -v ON_ERROR_STOP=1 -qtA $*"; }
until jako_postgres "-c 'SELECT 1'" >/dev/null 2>&1; do sleep 1; done

if [ -z "$(jako_postgres "-c \"SELECT 1 FROM pg_roles WHERE rolname = '$rola'\"")" ]; then
    jako_postgres "-c \"CREATE ROLE $rola LOGIN PASSWORD '$haslo'\""
fi
if [ -z "$(jako_postgres "-c \"SELECT 1 FROM pg_database WHERE datname = '$baza'\"")" ]; then
    jako_postgres "-c \"CREATE DATABASE $baza OWNER $rola\""
    jako_postgres "-c \"ALTER DATABASE $baza SET search_path = dbo, sys, public\""
fi
if [ -z "$(jako_postgres "-d $baza -c \"SELECT 1 FROM pg_namespace WHERE nspname = 'sys'\"")" ]; then
    jako_postgres "-d $baza -v rola=$rola -f katalog.sql"
fi
if [ -z "$(jako_postgres "-d $baza -c \"SELECT 1 FROM pg_namespace WHERE nspname = 'CDN'\"")" ]; then
    PGPASSWORD=$haslo psql -h 127.0.0.1 -p "$port" -U "$rola" -d "$baza" -v ON_ERROR_STOP=1 -q -f firma.sql
fi
