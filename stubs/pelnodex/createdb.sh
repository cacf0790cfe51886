#!/usr/bin/env bash
# Stand-in for the EMR maker's database set-up: creates the database nornevik and its user on this machine
# (MariaDB, run as root) and loads schema.sql.
set -eu
mysql -e "CREATE DATABASE IF NOT EXISTS nornevik CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'norne'@'localhost' IDENTIFIED BY 'norne';
GRANT ALL ON nornevik.* TO 'norne'@'localhost';"
mysql nornevik < "$(dirname "$0")/schema.sql"
