#!/usr/bin/env bash
# Creates the role and the database of GestionQuick and loads db/schema.sql into it.
#   bash db/create.sh [database]      (default: gestionquick; an existing database is kept)
#   bash db/create.sh DB --recreate   (drops DB first)
set -euo pipefail
db="${1:-gestionquick}"
here="$(cd "$(dirname "$0")" && pwd)"
psql_pg() { su postgres -c "psql -v ON_ERROR_STOP=1 -qAt $*"; }
if [ -z "$(psql_pg "-c \"SELECT 1 FROM pg_roles WHERE rolname = 'gestionquick'\"")" ]; then
    psql_pg "-c \"CREATE ROLE gestionquick LOGIN PASSWORD 'gestionquick'\""
fi
if [ "${2:-}" = "--recreate" ]; then
    psql_pg "-c \"DROP DATABASE IF EXISTS $db\""
fi
if [ -z "$(psql_pg "-c \"SELECT 1 FROM pg_database WHERE datname = '$db'\"")" ]; then
    psql_pg "-c \"CREATE DATABASE $db OWNER gestionquick\""
    PGPASSWORD=gestionquick psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U gestionquick -d "$db" -f "$here/schema.sql"
else
    # A database made before passwords were hashed: each password still in plain text is hashed.
    PGPASSWORD=gestionquick PGOPTIONS=--client-min-messages=warning psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U gestionquick -d "$db" \
        -c "CREATE EXTENSION IF NOT EXISTS pgcrypto" \
        -c "UPDATE operarios SET contrasena_usuario = crypt(contrasena_usuario, gen_salt('bf')) WHERE contrasena_usuario NOT LIKE '\$2a\$%'"
fi
