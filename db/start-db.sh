#!/usr/bin/env bash
# Starts a MariaDB for the program on 127.0.0.1:3306 (own data directory, table names
# case-insensitive) unless one answers already, then (re)creates the database (INDIC_DB, default
# indic) and loads the schema (schema.sql, then schema-*.sql) and the starting rows.
set -e
here=$(cd "$(dirname "$0")" && pwd)
data=${INDIC_DB_DIR:-/var/lib/indic-mariadb}
sock=$data/mysqld.sock
if ! mysqladmin --socket="$sock" ping >/dev/null 2>&1; then
  if [ ! -d "$data/mysql" ]; then
    mkdir -p "$data"
    mysql_install_db --user=root --datadir="$data" --lower-case-table-names=1 --skip-test-db >/dev/null
  fi
  (mysqld_safe --user=root --datadir="$data" --socket="$sock" --port=3306 --bind-address=127.0.0.1 \
     --lower-case-table-names=1 --pid-file="$data/mysqld.pid" --log-error="$data/mysqld.err" >/dev/null 2>&1 &)
  for i in $(seq 60); do mysqladmin --socket="$sock" ping >/dev/null 2>&1 && break; sleep 1; done
fi
db=${INDIC_DB:-indic}
mysql --socket="$sock" -uroot <<SQL
DROP DATABASE IF EXISTS $db;
CREATE DATABASE $db CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'indic'@'127.0.0.1' IDENTIFIED BY 'indic';
CREATE USER IF NOT EXISTS 'indic'@'localhost' IDENTIFIED BY 'indic';
GRANT ALL ON $db.* TO 'indic'@'127.0.0.1';
GRANT ALL ON $db.* TO 'indic'@'localhost';
SQL
for f in "$here"/schema.sql "$here"/schema-*.sql "$here"/sistema.sql "$here"/dados.sql; do
  [ -f "$f" ] && mysql --socket="$sock" -uroot "$db" < "$f"
done
echo "MariaDB ready on 127.0.0.1:3306, database $db"
