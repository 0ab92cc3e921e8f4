#!/bin/sh
# Stand-in for the desktop's opener (xdg-open) and for explorer.exe, outside hosts: it opens
# nothing, it reports what it was asked to open on stdout and as a line of stubs/bin/abiertos.log.
# instala.sh links it into stubs/bin under those names, and under the vendor's web address
# (bin/http:/...), since Mono 6.8 runs Process.Start(url) as a program looked up on PATH.
linea="$(date '+%F %T') ${0##*/bin/} $*"
echo "$linea"
echo "$linea" >> "$(dirname "$(readlink -f "$0")")/bin/abiertos.log"
