#!/usr/bin/env bash
# Stand-in for the ORCA server's database, which can't be had here: starts this machine's
# PostgreSQL and creates the role orca (password orca), the database orca and the table tbl_lock
# with the columns the program reads, when they are missing.
set -euo pipefail
# The machine may be starting the cluster at the same time: start it unless it runs, until it takes connections.
for i in $(seq 30); do
  pg_isready -q && break
  pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start || true
  sleep 1
done
sql() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtAc "$1" "${2:-postgres}"; }
[ "$(sql "SELECT 1 FROM pg_roles WHERE rolname='orca'")" = 1 ] || sql "CREATE ROLE orca LOGIN PASSWORD 'orca'"
[ "$(sql "SELECT 1 FROM pg_database WHERE datname='orca'")" = 1 ] || sql "CREATE DATABASE orca OWNER orca"
PGPASSWORD=orca PGOPTIONS="-c client_min_messages=warning" psql -h 127.0.0.1 -U orca -d orca -v ON_ERROR_STOP=1 -qc "
CREATE TABLE IF NOT EXISTS tbl_lock (
  locktable_startdate1 varchar(6),  -- yymmdd
  locktable_starttime1 varchar(6),  -- hhmmss
  locktable_ldname1 varchar(20),    -- screen code, such as ORCA21
  locktable_ptid1 integer,          -- patient ID
  lock_termid varchar(64),          -- terminal ID
  locktable_flg1 varchar(1)         -- '1' while locked
)"
