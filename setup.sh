#!/usr/bin/env bash
# Starts what the programs and tests need on this machine, when it is not running yet:
# a local MariaDB (data in .data/, TCP user northwind/northwind on 127.0.0.1:3306) and Xvfb on :99.
# Then (re)loads every part's schema file (NNN_Part/db/*.sql) and lays a fresh copy of the
# Analysis Services stand-in's seed store in .data/amo-store.xml.
set -e
cd "$(dirname "$0")"
root=$PWD
mkdir -p .data
sock=$root/.data/mysqld.sock
if ! mariadb-admin --socket="$sock" ping >/dev/null 2>&1; then
  if [ ! -d .data/mariadb/mysql ]; then
    mariadb-install-db --datadir="$root/.data/mariadb" --user="$(id -un)" --auth-root-authentication-method=socket >.data/install.log 2>&1
  fi
  mariadbd --datadir="$root/.data/mariadb" --socket="$sock" --port=3306 --bind-address=127.0.0.1 \
    --user="$(id -un)" --pid-file="$root/.data/mysqld.pid" --log-error="$root/.data/mysqld.err" >/dev/null 2>&1 &
  for i in $(seq 1 60); do
    mariadb-admin --socket="$sock" ping >/dev/null 2>&1 && break
    sleep 0.5
  done
fi
sql() { mariadb --socket="$sock" -u root "$@"; }
sql -e "CREATE USER IF NOT EXISTS 'northwind'@'localhost' IDENTIFIED BY 'northwind';
CREATE USER IF NOT EXISTS 'northwind'@'127.0.0.1' IDENTIFIED BY 'northwind';
GRANT ALL PRIVILEGES ON *.* TO 'northwind'@'localhost'; GRANT ALL PRIVILEGES ON *.* TO 'northwind'@'127.0.0.1';"
for f in 0*/db/*.sql; do
  [ -e "$f" ] && sql < "$f"
done
cp stubs/AnalysisServices/seed-store.xml .data/amo-store.xml
# A socket that nothing answers on (an Xvfb killed with an earlier run) is stale: start anew.
if ! python3 -c "import socket; socket.socket(socket.AF_UNIX).connect('/tmp/.X11-unix/X99')" 2>/dev/null; then
  rm -f /tmp/.X99-lock /tmp/.X11-unix/X99
  Xvfb :99 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
  for i in $(seq 1 20); do
    [ -e /tmp/.X11-unix/X99 ] && break
    sleep 0.5
  done
fi
echo "services ready: MariaDB on 127.0.0.1:3306, Xvfb on DISPLAY=:99"
