#!/bin/bash
# Start command: builds the program when needed, puts the stand-ins in place (entorno.sh) and runs
# it under Mono, inside Xvfb when there is no display.
. "$(dirname "$0")/entorno.sh"
cd "$s/.."
http_proxy=$proxy_maquina dotnet build src/elriRo.vbproj -nologo -v q || exit 1
if [ -n "$DISPLAY" ]; then exec mono src/bin/Debug/net48/elriRo.exe; fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/net48/elriRo.exe
