#!/usr/bin/env bash
# Builds the program and its tests, loads a fresh ped_demo and runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
bash 002_PedidosNET/db/start-db.sh
dotnet build tests/PedidosNET.Tests/PedidosNET.Tests.vbproj -c Release -nologo -v q
out=tests/PedidosNET.Tests/bin/Release/net48
export LANG=es_AR.UTF-8 MONO_IOMAP=all
rc=0
timeout 1500 xvfb-run -a mono "$out/xunit.console.exe" "$out/PedidosNET.Tests.dll" \
  -noappdomain -noshadow -parallel none -xml "$out/resultados.xml" "$@" || rc=$?
if [ -f "$out/resultados.xml" ]; then
  python3 - "$out/resultados.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
fi
exit $rc
