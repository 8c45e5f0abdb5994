#!/bin/bash
# Stand-ins for this machine: MariaDB in place of the Oracle server (db/schema.sql loaded
# into database h8107mt) and CUPS with the cups-pdf queue "PDF" as the default printer.
# Installs what is missing, starts both and (re)creates the database. Run as root.
set -e
cd "$(dirname "$0")/.."
# With them, what the program and its tests run on: Mono, Xvfb and a Japanese font.
need=""
for p in mono-complete xvfb xauth fonts-ipafont-gothic mariadb-server cups printer-driver-cups-pdf; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
if ! mysqladmin ping --silent 2>/dev/null; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe --user=mysql >/dev/null 2>&1 &)
  for i in $(seq 60); do mysqladmin ping --silent 2>/dev/null && break; sleep 1; done
fi
mysql -u root <<'SQL'
DROP DATABASE IF EXISTS h8107mt;
CREATE DATABASE h8107mt CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'h8107mt'@'localhost' IDENTIFIED BY 'h8107mt';
CREATE USER IF NOT EXISTS 'h8107mt'@'127.0.0.1' IDENTIFIED BY 'h8107mt';
GRANT ALL ON h8107mt.* TO 'h8107mt'@'localhost';
GRANT ALL ON h8107mt.* TO 'h8107mt'@'127.0.0.1';
SQL
(echo "SET sql_mode='ORACLE';"; cat db/schema.sql) | mysql -u root --default-character-set=utf8mb4 h8107mt
if ! lpstat -r >/dev/null 2>&1 || lpstat -r | grep -q not; then
  (/usr/sbin/cupsd >/dev/null 2>&1 || true)
  for i in $(seq 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
