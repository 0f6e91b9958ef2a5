#!/usr/bin/env bash
# Starts Debian's MariaDB on 127.0.0.1:3306 (if it is not running) with the database "dmo_test"
# and the login dmo/dmo that the MySQL connection jobs use.
set -e
if ! mysqladmin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld 2>/dev/null || true
  (mysqld_safe --bind-address=127.0.0.1 >/dev/null 2>&1 &)
  for i in $(seq 1 60); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql -e "CREATE DATABASE IF NOT EXISTS dmo_test; CREATE USER IF NOT EXISTS 'dmo'@'localhost' IDENTIFIED BY 'dmo'; CREATE USER IF NOT EXISTS 'dmo'@'127.0.0.1' IDENTIFIED BY 'dmo'; GRANT ALL ON dmo_test.* TO 'dmo'@'localhost'; GRANT ALL ON dmo_test.* TO 'dmo'@'127.0.0.1'; FLUSH PRIVILEGES;"
