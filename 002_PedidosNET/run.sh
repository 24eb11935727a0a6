#!/usr/bin/env bash
# Starts PedidosNET: brings the demo database up, builds the program if needed and runs it under
# Mono (under Xvfb when there is no display).
set -euo pipefail
cd "$(dirname "$0")"
bash db/start-db.sh
dotnet build src/PedidosNET.vbproj -c Release -nologo -v q
cd src/bin/Release/net48
export LANG=es_AR.UTF-8 MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono PedidosNET.exe "$@"; fi
exec xvfb-run -a mono PedidosNET.exe "$@"
