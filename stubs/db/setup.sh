#!/usr/bin/env bash
# Starts MariaDB where it is not running and creates the practice database's stand-in, with
# the program's log table, where it is missing. Usage: stubs/db/setup.sh [database]
set -e
here=$(cd "$(dirname "$0")" && pwd)
db=${1:-dentaltxt}
mariadb-admin ping >/dev/null 2>&1 || /etc/init.d/mariadb start >/dev/null
if ! mariadb -e "USE $db" 2>/dev/null; then
  mariadb -e "CREATE DATABASE $db; CREATE USER IF NOT EXISTS dentaltxt@localhost IDENTIFIED BY 'dentaltxt'; GRANT ALL ON $db.* TO dentaltxt@localhost;"
  mariadb "$db" < "$here/schema.sql"
  mariadb "$db" < "$here/../../src/DentalTXT/txtcon_log.sql"
fi
