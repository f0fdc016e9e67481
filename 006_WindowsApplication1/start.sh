#!/bin/sh
# Start command of the updater under Mono (MONO_IOMAP=all: c:\<folder>\ is ./c:/<folder>/ under the working directory):
#   cd <install root> && FTP_URL=ftp://127.0.0.1:2121/updates/ FTP_USER=upd FTP_PASSWORD=clave xvfb-run -a sh start.sh <updater folder>
# <updater folder> holds WindowsApplication1.exe, its .config and directorio.txt. FTP_* set My.Settings DireccionFTP, UsuarioFTP, ClaveFTP.
set -e
app=$(cd "$1" && pwd)
esc() { printf '%s' "$1" | sed -e 's/&/\&amp;/g; s/</\&lt;/g; s/>/\&gt;/g' -e 's/[|&\\]/\\&/g'; }
for s in DireccionFTP:FTP_URL UsuarioFTP:FTP_USER ClaveFTP:FTP_PASSWORD; do
    eval "v=\${${s#*:}-}"
    [ -z "$v" ] || sed -i "/name=\"${s%%:*}\"/{n;s|<value>.*</value>|<value>$(esc "$v")</value>|;}" "$app/WindowsApplication1.exe.config"
done
dir=$(head -n1 "$app/directorio.txt" | tr -d '\r')
rev=$(head -n1 "c:/$dir/actualizaciones/datos.txt" | tr -d '\r')
# Mono's Directory.Exists and MkDir see the literal name "c:\<folder>\actualizaciones\<rev>", not the folder the
# program's files go to: the code's delete-and-recreate is done here, and a literal folder of an earlier run is removed.
rm -rf "c:\\$dir\\actualizaciones\\$rev" "c:/$dir/actualizaciones/$rev"
mkdir -p "c:/$dir/actualizaciones/$rev"
# VB's Shell under Mono finds the program by its literal name "c:\<folder>\<folder>.exe" in the working directory.
ln -sfn "c:/$dir/$dir.exe" "c:\\$dir\\$dir.exe"
# Started by that name, it looks for its libraries in the working directory: its own folder goes on MONO_PATH, as on
# Windows, through a link whose name has no ":" (MONO_PATH's separator).
ln -sfn "c:/$dir" ".$dir"
MONO_PATH="$PWD/.$dir" MONO_IOMAP=all exec mono "$app/WindowsApplication1.exe"
