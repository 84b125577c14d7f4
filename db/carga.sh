#!/usr/bin/env bash
# Loads the database of dorraRio into MariaDB: the databases (one per SQL Server schema), the
# account of the SQL Server stand-in, the tables, the procedures and the rows the program needs.
# Usage: db/carga.sh   (runs the mariadb client as the local administrator; MARIADB overrides it)
set -euo pipefail
cd "$(dirname "$0")"
for archivo in [0-9]*.sql; do
  ${MARIADB:-mariadb} < "$archivo"
done
