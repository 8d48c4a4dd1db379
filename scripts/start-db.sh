#!/usr/bin/env bash
# Starts the clinic's MariaDB server on loopback and loads the schema into the program's and the
# tests' databases when they are new. The values come from src/clinic.config (the same setting
# the program reads) and tests/PelraRio.Tests/clinic.config (the tests' database).
set -euo pipefail
here=$(cd "$(dirname "$0")/.." && pwd)
conf="$here/src/clinic.config"
get() { sed -n "s/^$1=//p" "$conf" | tr -d '\r'; }
host=$(get host); port=$(get port); user=$(get user); pass=$(get password); db=$(get database)
data=${CLINIC_DB_DIR:-/var/lib/mysql-clinic}
sock="$data/mysqld.sock"
if ! mariadb-admin --socket="$sock" ping >/dev/null 2>&1; then
  if [ ! -d "$data/mysql" ]; then
    mkdir -p "$data"; chown mysql:mysql "$data" 2>/dev/null || true
    mariadb-install-db --user=mysql --datadir="$data" --auth-root-authentication-method=socket >/dev/null
  fi
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld 2>/dev/null || true
  (mariadbd --user=mysql --datadir="$data" --socket="$sock" --bind-address="$host" --port="$port" \
     --lower-case-table-names=1 --sql-mode="" --pid-file="$data/mysqld.pid" >"$data/server.log" 2>&1 &)
  for i in $(seq 1 60); do mariadb-admin --socket="$sock" ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb --socket="$sock" -e "CREATE USER IF NOT EXISTS '$user'@'localhost' IDENTIFIED BY '$pass';
  CREATE USER IF NOT EXISTS '$user'@'127.0.0.1' IDENTIFIED BY '$pass';
  GRANT ALL ON *.* TO '$user'@'localhost'; GRANT ALL ON *.* TO '$user'@'127.0.0.1';"
# The program's database, then the tests' own (named in the tests' clinic.config).
for conf in "$conf" "$here/tests/PelraRio.Tests/clinic.config"; do
  db=$(get database)
  if ! mariadb --socket="$sock" -e "USE \`$db\`" 2>/dev/null; then
    mariadb --socket="$sock" -e "CREATE DATABASE \`$db\`"
    mariadb --socket="$sock" "$db" < "$here/src/database/clinic.sql"
  fi
  echo "MariaDB ready on $host:$port, database $db"
done
