#!/bin/bash
# Test command: builds the program and its tests, then runs the tests under Mono in Xvfb, from the
# output folder (the program's files are beside the tests there), with the stand-ins in place.
# A run that the Mono runtime itself aborts or hangs in before the tests' summary is run once more.
. "$(dirname "$0")/../stubs/entorno.sh"
cd "$s/../tests"
http_proxy=$proxy_maquina dotnet build elriRo.Tests.vbproj -nologo -v q || exit 1
cd bin/Debug/net48
for intento in 1 2; do
    export TMPDIR=$(mktemp -d)
    timeout 600 xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe elriRo.Tests.exe -noshadow -noappdomain -parallel none | tee salida.txt
    r=${PIPESTATUS[0]}
    grep -q "TEST EXECUTION SUMMARY" salida.txt && break
done
exit $r
