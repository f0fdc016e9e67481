#!/bin/bash
# Stand-in for the external tool c:\GALLELIX\PrParametros.exe that the program starts with Shell.
# Only /CREAROBDC is served: on the SQL branch it "creates the ODBC DSN" of the company whose
# directory was just saved in EMPRESA/NUMEMPRESA, i.e. the database NOMBREODBC & directory
# (crear.sh --empresa). Other switches (reports, print layouts) are not available: exit 1.
# The outside programs' stand-in (stubs/programas) records each PrParametros call and hands it
# on to this script, which instalar.sh links beside it as PrParametros.sh.
AQUI=$(cd "$(dirname "$(readlink -f "$0")")" && pwd)
REG="$HOME/.mono/registry/CurrentUser/software/vb and vba program settings/gallelix"
valor() { tr -d '\n' < "$REG/$1/values.xml" 2>/dev/null | grep -o "name=\"$2\"[^>]*>[^<]*" | sed 's/.*>//'; }
case "$1" in
  /CREAROBDC)
    dir=$(valor empresa NUMEMPRESA)
    odbc=$(valor datosbasicos NOMBREODBC); odbc=${odbc:-GALLELIX}
    [ -n "$dir" ] && exec bash "$AQUI/crear.sh" --empresa "$odbc$dir"
    exit 0 ;;
  *) echo "PrParametros $1: no disponible" >&2; exit 1 ;;
esac
