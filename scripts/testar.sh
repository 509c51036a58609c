#!/usr/bin/env bash
# Installs what is missing, starts the services, builds Velneza and its tests and runs them under
# Mono; the last line is "N passed, N failed".
set -u
RAIZ=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
source "$RAIZ/scripts/ambiente.sh"
cd "$RAIZ"
dotnet build -nologo -v q tests/Velneza.Tests.vbproj || { echo "0 passed, 1 failed"; exit 1; }
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export RESULTADO="/tmp/velneza-testes-${VELNEZA_BD_TESTE:-velneza_teste}.xml"
rm -f "$RESULTADO"
mono "$RUNNER" tests/bin/Debug/net48/Velneza.Tests.dll -noshadow -xml "$RESULTADO" "$@"
[ -s "$RESULTADO" ] || { echo "0 passed, 1 failed"; exit 1; }
python3 - <<'PY'
import os, xml.etree.ElementTree as ET
a = ET.parse(os.environ["RESULTADO"]).getroot().find("assembly")
passed, failed = int(a.get("passed")), int(a.get("failed")) + int(a.get("errors", "0"))
print(f"{passed} passed, {failed} failed")
raise SystemExit(1 if failed or passed == 0 else 0)
PY
