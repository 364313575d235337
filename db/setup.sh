#!/usr/bin/env bash
# Starts MariaDB when it is down, and creates the database named by $1 (default garbemex), its user
# garbemex and the schema when they are missing; a database made new gets the sample company.
set -e
db=${1:-garbemex}
here=$(cd "$(dirname "$0")" && pwd)
if ! mysqladmin ping --silent >/dev/null 2>&1; then
  service mariadb start >/dev/null 2>&1 || {
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    (mysqld_safe >/dev/null 2>&1 &)
  }
  for _ in $(seq 60); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
new=$(mysql -N -e "select count(*) from information_schema.schemata where schema_name='$db'")
mysql -e "create database if not exists \`$db\`;
  create user if not exists 'garbemex'@'localhost' identified by 'garbemex';
  create user if not exists 'garbemex'@'127.0.0.1' identified by 'garbemex';
  grant all on \`$db\`.* to 'garbemex'@'localhost';
  grant all on \`$db\`.* to 'garbemex'@'127.0.0.1';"
mysql "$db" < "$here/schema.sql"
if [ "$new" = 0 ]; then mysql "$db" < "$here/sample.sql"; fi
