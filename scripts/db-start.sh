#!/usr/bin/env bash
# MariaDB 를 (꺼져 있으면) 기동하고, 설정 파일이 이름 붙인 데이터베이스와 db/ 스키마를 적재한다.
set -euo pipefail
cd "$(dirname "$0")/.."
# 원래 환경(Windows)처럼 테이블 이름의 대소문자를 가리지 않는다 (src 의 F0602, BR 등).
conf=/etc/mysql/mariadb.conf.d/99-branetec.cnf
if [ ! -f $conf ]; then
  mkdir -p "$(dirname $conf)"
  printf '[mysqld]\nlower_case_table_names=1\n' > $conf
  mysqladmin shutdown >/dev/null 2>&1 || true
  sleep 2
fi
if ! mysqladmin ping >/dev/null 2>&1; then
  (service mariadb start || service mysql start) >/dev/null 2>&1 || (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 1 60); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysqladmin ping >/dev/null
bash db/load.sh
