#!/usr/bin/env bash
# Builds the program and runs its tests on a clean Debian machine, as root: installs Mono, Xvfb
# and MariaDB, makes the test database DataRepairTest from src/Schema.sql, then runs dotnet test.
set -euo pipefail
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! command -v mariadbd >/dev/null; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb mariadb-server >/dev/null
fi
# Table names as the code writes them, in any case, as on SQL Server.
printf '[mysqld]\nlower_case_table_names = 1\n' > /etc/mysql/mariadb.conf.d/60-datarepair.cnf
service mariadb restart >/dev/null
mysql -e "DROP DATABASE IF EXISTS DataRepairTest; CREATE DATABASE DataRepairTest;
    CREATE USER IF NOT EXISTS 'repair'@'localhost' IDENTIFIED BY 'repair';
    GRANT ALL ON DataRepairTest.* TO 'repair'@'localhost';"
mysql DataRepairTest < src/Schema.sql
Xvfb :97 -screen 0 1024x768x24 >/dev/null 2>&1 &
trap 'kill $! 2>/dev/null' EXIT
export DISPLAY=:97 MONO_IOMAP=all
dotnet test tests/DataRepair.Tests
