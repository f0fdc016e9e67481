#!/bin/bash
# Creates GALLELIX's databases on the MariaDB stand-in (stubs/db/start.sh) when they are missing:
#   bash 005_GALLELIX/db/crear.sh                       main DB GALLELIX + company DB GALLELIX001
#   bash 005_GALLELIX/db/crear.sh --empresa GALLELIXnnn a further company DB
# Each new database gets its schema (principal.sql / empresa.sql) and stubs/db/mssql-functions.sql.
# Settings: DB_HOST [127.0.0.1], DB_PORT [3307], DB_USER [root], DB_PASSWORD [empty], GALLELIX_DB [GALLELIX].
set -e
AQUI=$(cd "$(dirname "$0")" && pwd)
FUNCIONES="$AQUI/../../stubs/db/mssql-functions.sql"
sql() { mariadb --default-character-set=utf8mb4 --protocol=tcp -h "${DB_HOST:-127.0.0.1}" -P "${DB_PORT:-3307}" -u "${DB_USER:-root}" ${DB_PASSWORD:+-p"$DB_PASSWORD"} "$@"; }
crear() { # name schema-file
  if [ -n "$(sql -N -e "SHOW DATABASES LIKE '$1'")" ]; then return 0; fi
  sql -e "CREATE DATABASE \`$1\`"
  sql "$1" < "$2"
  sql "$1" < "$FUNCIONES"
  echo "creada la base $1"
}
BASE=${GALLELIX_DB:-GALLELIX}
if [ "$1" = "--empresa" ]; then
  crear "$2" "$AQUI/empresa.sql"
else
  crear "$BASE" "$AQUI/principal.sql"
  crear "${BASE}001" "$AQUI/empresa.sql"
fi
