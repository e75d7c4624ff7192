#!/usr/bin/env bash
# Starts the local MariaDB (no systemd here), creates the database and user named in App.config
# ("db") and loads the terminal schema. Run as root; safe to run again.
set -e
here=$(cd "$(dirname "$0")" && pwd)
if ! mysqladmin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 1 60); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql -e "CREATE DATABASE IF NOT EXISTS rater; CREATE USER IF NOT EXISTS 'rater'@'localhost' IDENTIFIED BY 'rater'; GRANT ALL ON rater.* TO 'rater'@'localhost';"
mysql rater < "$here/Terminals.sql"
