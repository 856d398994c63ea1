#!/usr/bin/env bash
# Starts a MariaDB for the program on 127.0.0.1:3306 (own data directory, table names
# case-insensitive) unless one answers already, then loads the schema and the starting rows.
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
mysql --socket="$sock" -uroot <<SQL
DROP DATABASE IF EXISTS indic;
CREATE DATABASE indic CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'indic'@'127.0.0.1' IDENTIFIED BY 'indic';
CREATE USER IF NOT EXISTS 'indic'@'localhost' IDENTIFIED BY 'indic';
GRANT ALL ON indic.* TO 'indic'@'127.0.0.1';
GRANT ALL ON indic.* TO 'indic'@'localhost';
SQL
for f in "$here"/schema.sql "$here"/sistema.sql "$here"/dados.sql; do
  [ -f "$f" ] && mysql --socket="$sock" -uroot indic < "$f"
done
echo "MariaDB ready on 127.0.0.1:3306, database indic"
