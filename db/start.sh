#!/usr/bin/env bash
# Starts the program's MariaDB server on 127.0.0.1:3307 with its data in .db/ at the checkout's root,
# creates the databases dbo and DB_CREATOR and the user cqb (the setting in src/App.config), and loads
# db/schema.sql. Safe to run again: a running server is reused and the schema only creates what is missing.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
dir="$root/.db"
sock="$dir/run/mysqld.sock"
if ! mariadb-admin --socket="$sock" ping >/dev/null 2>&1; then
  # The server runs as the user who runs this script (root in CI), so the checkout's folders need no other access.
  mkdir -p "$dir/data" "$dir/run"
  if [ ! -d "$dir/data/mysql" ]; then
    mariadb-install-db --user="$(id -un)" --datadir="$dir/data" --skip-test-db --lower-case-table-names=1 > "$dir/install.log" 2>&1
  fi
  setsid mariadbd --user="$(id -un)" --datadir="$dir/data" --socket="$sock" --pid-file="$dir/run/mysqld.pid" \
    --port=3307 --bind-address=127.0.0.1 --lower-case-table-names=1 --log-error="$dir/err.log" \
    > "$dir/mariadbd.out" 2>&1 < /dev/null &
  for i in $(seq 120); do mariadb-admin --socket="$sock" ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
mariadb --socket="$sock" -uroot <<'SQL'
CREATE DATABASE IF NOT EXISTS dbo CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS DB_CREATOR CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'cqb'@'127.0.0.1' IDENTIFIED BY 'cqb';
CREATE USER IF NOT EXISTS 'cqb'@'localhost' IDENTIFIED BY 'cqb';
GRANT ALL PRIVILEGES ON dbo.* TO 'cqb'@'127.0.0.1';
GRANT ALL PRIVILEGES ON DB_CREATOR.* TO 'cqb'@'127.0.0.1';
GRANT ALL PRIVILEGES ON dbo.* TO 'cqb'@'localhost';
GRANT ALL PRIVILEGES ON DB_CREATOR.* TO 'cqb'@'localhost';
SQL
mariadb --socket="$sock" -uroot dbo < "$root/db/schema.sql"
