#!/usr/bin/env bash
# Starts MariaDB for Pedidos on loopback, port 3307 (beside any MariaDB of the system), with
# lower_case_table_names=1, creates the program's database (pedidos) and the tests' database
# (pedidos_test) with the user pedidos and loads db/schema.sql into both. Running it again leaves
# a running server and its data as they are.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
dir=${PEDIDOS_DB_DIR:-/tmp/pedidos-mariadb}
mkdir -p "$dir"
cat > "$dir/my.cnf" <<CNF
[mysqld]
datadir=$dir/data
socket=$dir/mysqld.sock
pid-file=$dir/mysqld.pid
log-error=$dir/mysqld.err
bind-address=127.0.0.1
port=3307
lower_case_table_names=1
character-set-server=utf8mb4
user=$(id -un)
CNF
client=(mariadb --defaults-file="$dir/my.cnf" --socket="$dir/mysqld.sock" -u "$(id -un)" --default-character-set=utf8mb4)
if ! mariadb-admin --socket="$dir/mysqld.sock" -u "$(id -un)" ping >/dev/null 2>&1; then
  if [ ! -d "$dir/data/mysql" ]; then
    mariadb-install-db --defaults-file="$dir/my.cnf" --auth-root-authentication-method=socket >"$dir/install.log" 2>&1
  fi
  mariadbd --defaults-file="$dir/my.cnf" >/dev/null 2>&1 &
  for _ in $(seq 60); do
    mariadb-admin --socket="$dir/mysqld.sock" -u "$(id -un)" ping >/dev/null 2>&1 && break
    sleep 0.5
  done
fi
"${client[@]}" <<SQL
CREATE DATABASE IF NOT EXISTS pedidos CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS pedidos_test CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'pedidos'@'localhost' IDENTIFIED BY 'pedidos';
CREATE USER IF NOT EXISTS 'pedidos'@'127.0.0.1' IDENTIFIED BY 'pedidos';
GRANT ALL ON pedidos.* TO 'pedidos'@'localhost', 'pedidos'@'127.0.0.1';
GRANT ALL ON pedidos_test.* TO 'pedidos'@'localhost', 'pedidos'@'127.0.0.1';
SQL
for db in pedidos pedidos_test; do "${client[@]}" "$db" < "$here/schema.sql"; done
