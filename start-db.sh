#!/bin/bash
# Starts MariaDB on 127.0.0.1:3106 with src/schema.sql loaded, unless a server answers there already.
set -e
cd "$(dirname "$0")"
DATA=${LORVOVAN_DB_DIR:-/tmp/lorvovan-db}
if mysqladmin -h127.0.0.1 -P3106 ping >/dev/null 2>&1; then exit 0; fi
mkdir -p "$DATA"
[ -d "$DATA/mysql" ] || mariadb-install-db --user=root --datadir="$DATA" >"$DATA/install.log" 2>&1
mariadbd --user=root --datadir="$DATA" --port=3106 --bind-address=127.0.0.1 --skip-name-resolve \
  --socket="$DATA/mysqld.sock" --pid-file="$DATA/mysqld.pid" >"$DATA/server.log" 2>&1 &
for i in $(seq 60); do mysqladmin --socket="$DATA/mysqld.sock" ping >/dev/null 2>&1 && break; sleep 1; done
mariadb --socket="$DATA/mysqld.sock" -uroot < src/schema.sql
