#!/usr/bin/env bash
# Stands in for the hotspot's RADIUS MySQL server: installs Debian's MariaDB where missing, starts
# it on 127.0.0.1:3306 (no systemd: mariadbd in the background) and loads stubs/radius.sql.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mariadbd >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mariadb-server
fi
if ! mysqladmin ping --silent >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql >/dev/null
  setsid mariadbd --user=mysql --bind-address=127.0.0.1 --port=3306 --skip-name-resolve \
    --sql-mode=NO_ENGINE_SUBSTITUTION --old-mode=UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS </dev/null >/tmp/mariadbd.log 2>&1 &
  for _ in $(seq 60); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
mysql < radius.sql
