#!/bin/bash
# Start command of GALLELIX under Mono, as a new user runs it:
#   bash build.sh --no-test && bash 005_GALLELIX/start.sh [WORKDIR]      (WORKDIR: ~/gallelix)
# Starts Xvfb :99 when DISPLAY is unset, the MariaDB stand-in (stubs/db/start.sh; DB_* settings),
# creates the databases GALLELIX and GALLELIX001 when missing (db/crear.sh), installs the outside
# programs' stand-in into WORKDIR (stubs/programas/instalar.sh) with WORKDIR/bin on PATH, and starts
# GALLELIX.exe from the build output in WORKDIR. No MONO_IOMAP: the program's c:\GALLELIX\... paths
# are literal file names in WORKDIR, and Shell finds c:\GALLELIX\PrParametros.exe there.
# Culture es-MX (LC_ALL): the code writes and reads dates day-first and joins numbers into SQL with
# the culture's decimal separator, so it needs dd/MM/yyyy with a decimal point (see README).
set -e
AQUI=$(cd "$(dirname "$(readlink -f "$0")")" && pwd)
RAIZ=$(cd "$AQUI/.." && pwd)
DIR=${1:-$HOME/gallelix}
EXE=$AQUI/src/bin/Debug/net48/GALLELIX.exe
[ -f "$EXE" ] || { echo "no existe $EXE: construya con bash build.sh --no-test" >&2; exit 1; }
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:99
  sleep 2
fi
bash "$RAIZ/stubs/db/start.sh"
bash "$AQUI/db/crear.sh"
bash "$RAIZ/stubs/programas/instalar.sh" "$DIR" >/dev/null
export PATH="$DIR/bin:$PATH"
# The first run copies the install folder's Access template databases into company folder 001
# (CrearEmpresaOriginal); the SQL branch never opens them, so empty placeholders stand for them.
for f in BDORIGINALINV BDORIGINALCON BDORIGINALKAR BDORIGINALROL BDREPORTES BDConfigura; do
  [ -e "$DIR/C:\\GALLELIX\\$f.MDB" ] || : > "$DIR/C:\\GALLELIX\\$f.MDB"
done
cd "$DIR"
exec env LC_ALL=es_MX.UTF-8 mono "$EXE"
