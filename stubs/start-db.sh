#!/usr/bin/env bash
# Stand-in for the Oracle server: starts Debian's MariaDB on 127.0.0.1:1521 (data in .data/), then
# creates database orcl from src/schema.sql plus the registrar's and HR tables (empty) when orcl is
# absent or --fresh is given, and the user invoice. Safe to run again on a running server.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
data=$top/.data
sock=$data/mysqld.sock
sql() { mariadb --user=root --socket="$sock" --default-character-set=utf8mb4 "$@"; }
opts=(--datadir="$data/mysql" --lower-case-table-names=1 --character-set-server=utf8mb4)

if ! mariadb-admin --user=root --socket="$sock" ping >/dev/null 2>&1; then
  mkdir -p "$data"
  if [ ! -d "$data/mysql/mysql" ]; then
    mariadb-install-db --user=root --auth-root-authentication-method=socket --skip-test-db \
      "${opts[@]}" >"$data/install.log" 2>&1
  fi
  setsid mariadbd --user=root "${opts[@]}" --bind-address=127.0.0.1 --port=1521 \
    --socket="$sock" --pid-file="$data/mysqld.pid" --log-error="$data/mysqld.log" </dev/null >/dev/null 2>&1 &
  for _ in $(seq 60); do
    mariadb-admin --user=root --socket="$sock" ping >/dev/null 2>&1 && break
    sleep 1
  done
  mariadb-admin --user=root --socket="$sock" ping >/dev/null
fi

if [ "${1:-}" = "--fresh" ] || [ -z "$(sql -N -e "SHOW DATABASES LIKE 'orcl'")" ]; then
  sql -e "DROP DATABASE IF EXISTS orcl; DROP DATABASE IF EXISTS REGIS_TEST; DROP DATABASE IF EXISTS REGIS;
    CREATE DATABASE orcl; CREATE DATABASE REGIS_TEST; CREATE DATABASE REGIS;"
  { echo "SET sql_mode=ORACLE;"; cat "$top/src/schema.sql"; } | sql orcl
  sql orcl <<'SQL'
SET sql_mode=ORACLE;
CREATE TABLE REGIS_TEST.SS_STUDENT (DEPT_CODE NUMBER(10), PREFIX_ID NUMBER(2), NAME VARCHAR2(100),
  LNAME VARCHAR2(100), STUDENT_NO VARCHAR2(20), CITIZEN_ID VARCHAR2(20), LEVEL_ID NUMBER(4),
  SECTION_ID NUMBER(4), STATUS_ID NUMBER(4));
CREATE TABLE REGIS_TEST.CM_ORGANIZE (ORG_CODE NUMBER(10), PARENT_CODE NUMBER(10),
  CAMPUS_CODE NUMBER(4), NAME VARCHAR2(200), ORG_TYPE NUMBER(4));
CREATE TABLE REGIS.HR_EMPLOYEE (CODE VARCHAR2(20), TITLE_ID NUMBER(2), NAME VARCHAR2(100),
  LAST_NAME VARCHAR2(100), CITIZEN_ID VARCHAR2(20), DEPARTMENT_ID NUMBER(10),
  TECHNIQUE_POSITION_ID NUMBER(10));
CREATE TABLE REGIS.HR_DEPARTMENT (ID NUMBER(10), CODE NUMBER(10));
CREATE TABLE REGIS.HR_POSITION (ID NUMBER(10), NAME VARCHAR2(100));
CREATE TABLE CM_SECTION (SECTION_ID NUMBER(4), LEVEL_ID NUMBER(4), NAME VARCHAR2(100));
SQL
fi

sql <<'SQL'
CREATE USER IF NOT EXISTS 'invoice'@'%' IDENTIFIED BY 'YOUR_PASSWORD';
CREATE USER IF NOT EXISTS 'invoice'@'localhost' IDENTIFIED BY 'YOUR_PASSWORD';
GRANT ALL ON orcl.* TO 'invoice'@'%', 'invoice'@'localhost';
GRANT ALL ON REGIS_TEST.* TO 'invoice'@'%', 'invoice'@'localhost';
GRANT ALL ON REGIS.* TO 'invoice'@'%', 'invoice'@'localhost';
SQL
