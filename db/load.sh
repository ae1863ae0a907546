#!/bin/sh
# Loads the schema into a running MariaDB, in file order (as root over the socket by default;
# extra arguments go to the mysql client, e.g. -uroot -pX).
set -e
cd "$(dirname "$0")"
for f in [0-9][0-9]_*.sql; do
  mysql "$@" < "$f"
done
