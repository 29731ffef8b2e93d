#!/usr/bin/env bash
# Installs (apt-get, when missing) and starts the local servers NorlaLor uses, on this machine only:
# MariaDB with the database `intranet` (db/intranet.sql) and the connection string's user.
# Shared by .ci/run and the README's start command. Safe to run again.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
export DEBIAN_FRONTEND=noninteractive

need=()
command -v mysqld >/dev/null || need+=(mariadb-server)
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq && apt-get install -y -qq "${need[@]}" >/dev/null
fi

# ---- MariaDB ----
# The code's SQL relies on the non-strict GROUP BY and on zero dates being accepted: no ONLY_FULL_GROUP_BY, no strict mode.
cat > /etc/mysql/mariadb.conf.d/99-norlalor.cnf <<'CNF'
[mysqld]
bind-address = 127.0.0.1
port = 3306
sql_mode = NO_ENGINE_SUBSTITUTION
lower_case_table_names = 0
character-set-server = utf8mb4
collation-server = utf8mb4_general_ci
CNF
if ! mysqladmin -uroot ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql >/dev/null
  (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 1 60); do mysqladmin -uroot ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql -uroot <<'SQL'
DROP DATABASE IF EXISTS intranet;
CREATE DATABASE intranet DEFAULT CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'app.user'@'localhost' IDENTIFIED BY '<DB_PASSWORD>';
CREATE USER IF NOT EXISTS 'app.user'@'127.0.0.1' IDENTIFIED BY '<DB_PASSWORD>';
GRANT ALL PRIVILEGES ON *.* TO 'app.user'@'localhost';
GRANT ALL PRIVILEGES ON *.* TO 'app.user'@'127.0.0.1';
FLUSH PRIVILEGES;
SQL
mysql -uroot intranet < "$root/db/intranet.sql"
echo "servers: MariaDB ready (intranet)"
