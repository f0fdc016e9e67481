#!/bin/bash
# Stand-in for the SQL Server instance the programs reach through ODBC DSNs: starts a private
# MariaDB (own data folder, socket and loopback port) in sql_mode MSSQL,NO_BACKSLASH_ESCAPES
# with lower_case_table_names=1, and leaves it running. Idempotent: does nothing if it answers.
# Settings: DB_DIR [/tmp/stubs-mariadb], DB_PORT [3307], DB_USER [root], DB_PASSWORD [empty].
set -e
D=${DB_DIR:-/tmp/stubs-mariadb}
P=${DB_PORT:-3307}
ping() { mariadb-admin --protocol=tcp -h 127.0.0.1 -P "$P" -u "${DB_USER:-root}" ${DB_PASSWORD:+-p"$DB_PASSWORD"} ping >/dev/null 2>&1; }
if ping; then exit 0; fi
mkdir -p "$D"
if [ ! -d "$D/mysql" ]; then
  mariadb-install-db --user=root --datadir="$D" --auth-root-authentication-method=normal >"$D.install.log" 2>&1
fi
nohup mariadbd --user=root --datadir="$D" --socket="$D/sock" --pid-file="$D/mariadbd.pid" \
  --port="$P" --bind-address=127.0.0.1 --lower-case-table-names=1 \
  --sql-mode=MSSQL,NO_BACKSLASH_ESCAPES --log-error="$D/error.log" \
  --skip-log-bin --innodb-buffer-pool-size=64M >/dev/null 2>&1 </dev/null &
for i in $(seq 1 60); do
  if ping; then exit 0; fi
  sleep 0.5
done
echo "MariaDB did not answer on 127.0.0.1:$P (see $D/error.log)" >&2
exit 1
