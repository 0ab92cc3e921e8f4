# Sourced by arranca.sh and tests/run.sh: puts the stand-ins in place, starts the licence-server
# stand-in (registro.py) on 127.0.0.1 unless it already answers, and sets the program's
# environment: the stand-ins on PATH, web requests sent to registro.py as their proxy, Spanish
# dates, backslash paths. The build keeps the machine's own proxy ($proxy_maquina), so that the
# package restore does not reach registro.py.
s=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
"$s/instala.sh" || exit 1
puerto=${REGISTRO_PUERTO:-8642}
if ! (exec 3<>/dev/tcp/127.0.0.1/$puerto) 2>/dev/null; then
    nohup python3 "$s/registro.py" "$puerto" >> "$s/bin/registro.log" 2>&1 &
    sleep 1
fi
proxy_maquina=$http_proxy
export PATH="$s/bin:$PATH" http_proxy=http://127.0.0.1:$puerto LANG=es_ES.UTF-8 MONO_IOMAP=all
