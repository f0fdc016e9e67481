#!/usr/bin/env bash
# Builds every part and runs every test project under Mono (see README).
#   bash build.sh           build all, then run all tests
#   bash build.sh --no-test build only
set -u
cd "$(dirname "$0")"
falla=0
proyectos="003_DDActiveReportsViewer2/src/DDActiveReportsViewer2.csproj 001_AxDDActiveReportsViewer2/src/AxDDActiveReportsViewer2.csproj
 001_AxDDActiveReportsViewer2/example/ViewerExample.csproj stubs/ADODB/ADODB.vbproj stubs/AxMSFlexGridLib/AxMSFlexGridLib.vbproj
 002_FichaRespaldo/src/FichaRespaldo.vbproj 004_espacio/src/espacio.vbproj 006_WindowsApplication1/src/WindowsApplication1.vbproj 005_GALLELIX/src/GALLELIX.vbproj"
for p in $proyectos; do
  echo "== build $p"
  dotnet build "$p" -nologo -v q -clp:ErrorsOnly || falla=1
done
[ "${1:-}" = "--no-test" ] && exit $falla

pruebas="001_AxDDActiveReportsViewer2/tests/AxDDActiveReportsViewer2.Tests.csproj 002_FichaRespaldo/tests/FichaRespaldo.Tests.vbproj 004_espacio/tests/espacio.Tests.vbproj 006_WindowsApplication1/tests/WindowsApplication1.Tests.vbproj
 005_GALLELIX/tests/GALLELIX.Tests.vbproj"
[ -z "${DISPLAY:-}" ] && { Xvfb :99 -screen 0 1280x1024x24 -noreset >/dev/null 2>&1 & export DISPLAY=:99; sleep 2; }
[ -f stubs/db/start.sh ] && { bash stubs/db/start.sh || falla=1; }
# the tests begin on fresh GALLELIX databases and settings, also where an earlier run left them
# (Mono's mwf_config keeps the file dialogs' last folder, which a new clone may not have yet)
sql() { mariadb --protocol=tcp -h 127.0.0.1 -P "${DB_PORT:-3307}" -u "${DB_USER:-root}" ${DB_PASSWORD:+-p"$DB_PASSWORD"} "$@"; }
limpiar() {
  rm -rf ~/.mono/registry/CurrentUser/software/"vb and vba program settings"/{fichapjv,gallelix,gallelixsocio,infaco} ~/.mono/mwf_config
  for b in $(sql -N -e "show databases like 'gallelix%'" 2>/dev/null); do sql -e "drop database \`$b\`"; done
}
limpiar
consola=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
pasaron=0; fallaron=0
for p in $pruebas; do
  echo "== test $p"
  dotnet build "$p" -nologo -v q -clp:ErrorsOnly || { falla=1; fallaron=$((fallaron+1)); continue; }
  dll=$(ls "$(dirname "$p")"/bin/Debug/net48/$(basename "${p%.*}").dll)
  entorno=""; [ -f "$(dirname "$p")/mono.env" ] && entorno=$(grep -v '^#' "$(dirname "$p")/mono.env" | xargs)
  raiz=$(basename "${p%.*}")
  # one run per test class, each with its own time limit, so a hung window fails only its class
  for clase in $(grep -lE '<Fact|\[Fact' "$(dirname "$p")"/*.{vb,cs} 2>/dev/null | xargs grep -hoi '^\s*Public Class [A-Za-z0-9_]*Tests\b' | awk '{print $3}'); do
    # Mono may crash natively (libgdiplus double-freeing a font on the finalizer thread), or hang
    # on the heap that crash corrupted: a class that failed in a run where that happened (its report
    # in the output, or in the output of a child process the run wrote to the test folder), or that
    # was stopped at its time limit, runs once more.
    for vez in 1 2; do
      marca=$(mktemp)
      salida=$( cd "$(dirname "$dll")" && env $entorno timeout -k 30 900 mono "$consola" "$(basename "$dll")" -parallel none -noshadow -noappdomain -class "$raiz.$clase" 2>&1 )
      rc=$?
      echo "$salida" | grep -vE '^\s+at |^\s*$'
      total=$(echo "$salida" | grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' | tail -1)
      caida=$( { echo "$salida"; find "$(dirname "$dll")" -maxdepth 1 -type f -newer "$marca" -size -2M -exec cat {} + 2>/dev/null; } | grep -ac 'Native Crash Reporting' )
      rm -f "$marca"
      [ "$total" != "${total%Errors: 0, Failed: 0}" ] || { [ "$caida" = 0 ] && [ $rc -ne 124 ] && [ $rc -ne 137 ]; } && break
      # once more from fresh databases and settings, as each class can run alone: the broken run
      # left its data half made
      [ $vez = 1 ] && echo "!! $clase: Mono crashed natively or hung (rc=$rc), run once more" && limpiar
    done
    # judged by the summary: Mono may still crash tearing down windows after it is written
    [ -z "$total" ] && { echo "!! $clase: no result (rc=$rc)"; falla=1; fallaron=$((fallaron+1)); continue; }
    t=$(echo "$total" | sed 's/Total: \([0-9]*\).*/\1/'); f=$(echo "$total" | sed 's/.*Failed: \([0-9]*\)/\1/')
    k=$(echo "$salida" | grep -o 'Skipped: [0-9]*' | tail -1 | sed 's/Skipped: //')
    pasaron=$((pasaron+t-f-${k:-0})); fallaron=$((fallaron+f))
    e=$(echo "$total" | sed 's/.*Errors: \([0-9]*\),.*/\1/')
    [ "$f" -ne 0 ] || [ "$e" -ne 0 ] && falla=1
  done
done
echo "$pasaron passed, $fallaron failed"
exit $falla
