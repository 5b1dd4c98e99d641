#!/usr/bin/env bash
# Starts SubliSimples24: builds when needed, starts the licence server stand-in (stubs/licenca) and
# points the program at it through http_proxy, runs the program under Mono in pt-BR, and stops the
# stand-in when the program ends. Where there is no display: xvfb-run -a ./run.sh
set -e
cd "$(dirname "$0")"
dotnet build src/SubliSimples24.vbproj -nologo -v q
dotnet build stubs/licenca/LicencaServidor.vbproj -nologo -v q
porta=${LICENCA_PORTA:-8765}
mono stubs/licenca/bin/Debug/net48/LicencaServidor.exe "$porta" &
servidor=$!
trap 'kill $servidor' EXIT
export http_proxy=http://127.0.0.1:$porta no_proxy=127.0.0.1,localhost LANG=pt_BR.UTF-8 MONO_IOMAP=all
mono src/bin/Debug/net48/SubliSimples24.exe "$@"
