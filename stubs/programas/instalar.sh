#!/bin/bash
# Installs the stand-in for the outside programs (programas.exe, see Programas.vb) under each name
# the parts start, in the program's working directory DIR (default: the current directory):
#   bash stubs/programas/instalar.sh [DIR]
# Shell("c:\GALLELIX\PrParametros.exe ...") runs DIR/c:/GALLELIX/PrParametros.exe (run without
# MONO_IOMAP; see poner below); bare names (Rundll32, calc, the PDF reader) are looked up on PATH, so the
# start command adds DIR/bin to PATH. Every call is appended to DIR/programas.log.
# PROGRAMAS_EXE names an already built programas.exe; otherwise it is built here.
set -e
AQUI=$(cd "$(dirname "$(readlink -f "$0")")" && pwd)
RAIZ=$(cd "$AQUI/../.." && pwd)
DIR=$(mkdir -p "${1:-.}" && cd "${1:-.}" && pwd)
EXE=${PROGRAMAS_EXE:-}
if [ -z "$EXE" ]; then
  # one build folder per checkout: two checkouts installing at once must not build into the same one
  ART=${PROGRAMAS_ART:-/tmp/art-programas-$(echo "$RAIZ" | md5sum | cut -c1-8)}
  dotnet build "$AQUI/programas.vbproj" --artifacts-path "$ART" -nologo -v q -clp:ErrorsOnly >&2
  EXE=$ART/bin/programas/debug/programas.exe
fi
# Mono's Shell checks that the name as written (backslashes and all) exists, then runs it with
# the backslashes read as folders: a c:\... name is installed both ways.
poner() {
  mkdir -p "$(dirname "$DIR/$1")"; cp --remove-destination "$EXE" "$DIR/$1"; chmod +x "$DIR/$1"
  case "$1" in [cC]:/*) cp --remove-destination "$EXE" "$DIR/${1//\//\\}"; chmod +x "$DIR/${1//\//\\}" ;; esac
}
for n in c:/GALLELIX/PrParametros.exe c:/GALLELIX/respaldos/respaldar.exe c:/GALLELIX/MMdescarga.exe \
         c:/GALLELIX/generadorreportes.exe C:/MMfirma-E/FE/Facturacion-E.exe C:/ZalvoTix-E/FE/Facturacion-E.exe \
         bin/Rundll32 bin/Rundll32.exe bin/RunDll32.exe bin/calc.exe bin/lector-pdf.exe; do
  poner "$n"
done
# Process.Start("calc") shell-executes: Mono hands a managed file found on PATH to mono by its bare
# name, which fails, so calc is a script that starts calc.exe.
printf '#!/bin/sh\nexec mono "$(dirname "$0")/calc.exe" "$@"\n' > "$DIR/bin/calc"; chmod +x "$DIR/bin/calc"
# /CREAROBDC does real work: the recorder hands it on to the schema's script, found beside the copy
# that runs (Shell starts the literally named DIR/c:\GALLELIX\PrParametros.exe, whose folder is DIR).
if [ -f "$RAIZ/005_GALLELIX/db/prparametros.sh" ]; then
  ln -sf "$RAIZ/005_GALLELIX/db/prparametros.sh" "$DIR/c:/GALLELIX/PrParametros.sh"
  ln -sf "$RAIZ/005_GALLELIX/db/prparametros.sh" "$DIR/PrParametros.sh"
fi
echo "instalado en $DIR (PATH=$DIR/bin:\$PATH; PDF reader: $DIR/bin/lector-pdf.exe)"
