#!/usr/bin/env bash
# Starts MariaDB (if it is down), drops the module's databases and loads db/ afresh, so every run sees
# what a new machine sees. Extra arguments go to the mysql client and skip the start, e.g.
# `bash scripts/db-start.sh -S /tmp/other.sock` reloads another running server.
set -euo pipefail
cd "$(dirname "$0")/.."
if [ $# -eq 0 ]; then
  # Table names are case-insensitive as on the original Windows servers (F0602, BR ... in src).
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
fi
mysqladmin "$@" ping >/dev/null
for d in cs2002 jinryo01 disk01 gdisk01 hdisk01 hgdisk01 mis01 test; do
  mysql "$@" -e "DROP DATABASE IF EXISTS \`$d\`"
done
bash db/load.sh "$@"
