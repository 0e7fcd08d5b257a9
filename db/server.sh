#!/bin/bash
# Starts and stops the MariaDB server that holds the wPlata5 database `wtrg`, and loads db/*.sql.
#   db/server.sh start  - starts MariaDB on 127.0.0.1 (initialises the data folder when new) and
#                         loads db/*.sql when the database wtrg does not exist yet
#   db/server.sh stop   - shuts it down
#   db/server.sh load   - drops wtrg and loads db/*.sql again (the server must be running)
# Settings: WPLATA_MARIADB_PORT (default 3306), WPLATA_DATA (default <repo>/run/mariadb).
set -e
DBDIR=$(cd "$(dirname "$0")" && pwd)
DATA=${WPLATA_DATA:-$(dirname "$DBDIR")/run/mariadb}
PORT=${WPLATA_MARIADB_PORT:-3306}
[ -d "$DATA" ] && DATA=$(cd "$DATA" && pwd)
CNF=$DATA/my.cnf

konfig() {
  mkdir -p "$DATA/tmp"
  DATA=$(cd "$DATA" && pwd)
  CNF=$DATA/my.cnf
  # lower_case_table_names must be in place before the data folder is initialised.
  # The SQL mode leaves out STRICT_TRANS_TABLES: like SQL Server, '' becomes 0 in a number.
  cat > "$CNF" <<KRAJ
[mariadbd]
user=root
datadir=$DATA/data
socket=$DATA/mariadb.sock
pid-file=$DATA/mariadb.pid
log-error=$DATA/mariadb.err
tmpdir=$DATA/tmp
port=$PORT
bind-address=127.0.0.1
skip-name-resolve
lower_case_table_names=1
character-set-server=utf8mb4
collation-server=utf8mb4_general_ci
sql_mode=ERROR_FOR_DIVISION_BY_ZERO,NO_ENGINE_SUBSTITUTION
[client]
socket=$DATA/mariadb.sock
user=root
default-character-set=utf8mb4
KRAJ
}

raboti() { mariadb-admin --defaults-file="$CNF" ping >/dev/null 2>&1; }

vcitaj() {
  mariadb --defaults-file="$CNF" -e "DROP DATABASE IF EXISTS wtrg; CREATE DATABASE wtrg CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"
  for f in "$DBDIR"/*.sql; do
    if ! mariadb --defaults-file="$CNF" wtrg < "$f"; then
      echo "db: loading $(basename "$f") failed" >&2
      mariadb --defaults-file="$CNF" -e "DROP DATABASE wtrg"
      exit 1
    fi
  done
  echo "db: wtrg loaded"
}

case "$1" in
  start)
    konfig
    if ! raboti; then
      if [ ! -d "$DATA/data/mysql" ]; then
        mariadb-install-db --defaults-file="$CNF" --user=root --auth-root-authentication-method=normal \
          --skip-test-db >"$DATA/install.log" 2>&1
      fi
      nohup mariadbd --defaults-file="$CNF" >/dev/null 2>&1 &
      for i in $(seq 1 300); do raboti && break; sleep 0.1; done
      raboti || { echo "db: MariaDB did not start, see $DATA/mariadb.err" >&2; exit 1; }
    fi
    if [ -z "$(mariadb --defaults-file="$CNF" -N -e "SHOW DATABASES LIKE 'wtrg'")" ]; then vcitaj; fi
    echo "db: MariaDB on 127.0.0.1:$PORT, data in $DATA"
    ;;
  stop)
    if [ -f "$CNF" ] && raboti; then mariadb-admin --defaults-file="$CNF" shutdown; fi
    echo "db: stopped"
    ;;
  load)
    [ -f "$CNF" ] && raboti || { echo "db: server not running" >&2; exit 1; }
    vcitaj
    ;;
  *)
    echo "usage: $0 start|stop|load" >&2; exit 2
    ;;
esac
