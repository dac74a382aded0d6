#!/bin/bash
# Creates the database `his` afresh from db/schema/*.sql and then db/seed/*.sql (name order).
set -e
cd "$(dirname "$0")"
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<SQL
DO \$\$ BEGIN IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'his') THEN CREATE ROLE his LOGIN PASSWORD 'his'; END IF; END \$\$;
DROP DATABASE IF EXISTS his WITH (FORCE);
CREATE DATABASE his OWNER his;
SQL
for f in schema/*.sql seed/*.sql; do
  [ -e "$f" ] && PGPASSWORD=his psql -q -h 127.0.0.1 -U his -d his -v ON_ERROR_STOP=1 -f "$f" > /dev/null
done
true
