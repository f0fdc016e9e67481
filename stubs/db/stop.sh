#!/bin/bash
# Stops the private MariaDB that stubs/db/start.sh started (stand-in for the SQL Server instance).
D=${DB_DIR:-/tmp/stubs-mariadb}
[ -f "$D/mariadbd.pid" ] || exit 0
PID=$(cat "$D/mariadbd.pid")
kill "$PID" 2>/dev/null || exit 0
for i in $(seq 1 60); do
  kill -0 "$PID" 2>/dev/null || exit 0
  sleep 0.5
done
echo "MariaDB (pid $PID) still running" >&2
exit 1
