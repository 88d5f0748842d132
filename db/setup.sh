#!/usr/bin/env bash
# Installs what AP102 and its tests need, starts MariaDB and creates the databases ap102 (the
# program's) and ap102_test (the tests'), each with the schema. Safe to run again.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
export DEBIAN_FRONTEND=noninteractive
if ! command -v mono >/dev/null || ! command -v mariadbd >/dev/null || ! command -v mousepad >/dev/null; then
  apt-get update -q
  apt-get install -y -q mono-devel xvfb xauth mariadb-server fonts-wqy-microhei \
    xdg-utils desktop-file-utils mousepad
fi
# The log and error files open in a text editor (OpenTxtFile).
update-desktop-database -q
xdg-mime default org.xfce.mousepad.desktop text/x-log text/plain
cp "$here/ap102.cnf" /etc/mysql/mariadb.conf.d/90-ap102.cnf
if mariadb-admin ping >/dev/null 2>&1 && [ "$(mariadb -Nse 'select @@lower_case_table_names')" != 1 ]; then
  mariadb-admin shutdown
fi
if ! mariadb-admin ping >/dev/null 2>&1; then
  # lower_case_table_names must be in force when the data folder is made.
  if [ ! -f /var/lib/mysql/.ap102 ]; then
    rm -rf /var/lib/mysql && mariadb-install-db --user=mysql >/dev/null && touch /var/lib/mysql/.ap102
  fi
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mariadbd-safe >/dev/null 2>&1 &)
  for i in $(seq 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
for db in ap102 ap102_test; do
  mariadb -e "CREATE DATABASE IF NOT EXISTS $db CHARACTER SET utf8mb4;
    CREATE USER IF NOT EXISTS 'ap102'@'localhost' IDENTIFIED BY 'ap102';
    GRANT ALL ON $db.* TO 'ap102'@'localhost';"
  mariadb "$db" < "$here/schema.sql"
done
