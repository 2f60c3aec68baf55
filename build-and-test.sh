#!/bin/bash
# Builds every project (Cxc.sln) and runs the tests under Mono and Xvfb against PostgreSQL, the SQL Server
# stand-in and the SMTP receiver, which it starts and stops itself.
set -euo pipefail
cd "$(dirname "$0")"
RAIZ=$(pwd)
export CXC_SQLSERVER=${CXC_SQLSERVER:-127.0.0.1,1433}
export CXC_SQLPASSWORD=${CXC_SQLPASSWORD:-Cxc.Prueba1}
export CXC_SMTP_PUERTO=${CXC_SMTP_PUERTO:-2525}
export MONO_IOMAP=all
export CXC_TRABAJO=${CXC_TRABAJO:-$(mktemp -d)}
export CXC_REPORTES=$CXC_TRABAJO/reportes
export CXC_CORREO=$CXC_TRABAJO/correo
# The program puts its data files under <drive>\SierraBD, <drive> being the first two characters of the
# folder it runs in: for the tests, the folder of the test assembly.
export CXC_DATOS=${RAIZ:0:2}/SierraBD/Cxc
mkdir -p "$CXC_REPORTES" "$CXC_CORREO"

dotnet build Cxc.sln -v q -nologo

bash stubs/arrancar.sh

PIDS=$(cat "$CXC_TRABAJO"/*.pid 2>/dev/null || true)
trap 'kill $PIDS 2>/dev/null || true' EXIT

RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48 2>/dev/null || ls -d /root/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)
# The runner's results file is the verdict: Mono may hang while the runner exits, so once the results are
# written the runner gets a little time to end and is then stopped.
rm -f "$CXC_TRABAJO/resultados.xml"
(cd "$CXC_TRABAJO" && exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER/xunit.console.exe" "$RAIZ/tests/bin/Debug/net48/Tests.dll" -parallel none -noshadow -noappdomain -verbose -xml "$CXC_TRABAJO/resultados.xml") &
CORRIDA=$!
LIMITE=$((SECONDS + ${CXC_TIEMPO:-2400}))
while kill -0 $CORRIDA 2>/dev/null && [ $SECONDS -lt $LIMITE ]; do
  if [ -z "${ESCRITO:-}" ] && [ -s "$CXC_TRABAJO/resultados.xml" ]; then ESCRITO=1; LIMITE=$((SECONDS + 20)); fi
  sleep 1
done
pkill -P $CORRIDA 2>/dev/null || true
pkill -f "xunit.console.exe $RAIZ/tests" 2>/dev/null || true
python3 - "$CXC_TRABAJO/resultados.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    r = ET.parse(sys.argv[1]).getroot()
    p = sum(int(a.get('passed', 0)) for a in r.iter('assembly'))
    f = sum(int(a.get('failed', 0)) + int(a.get('errors', 0)) for a in r.iter('assembly'))
    s = sum(int(a.get('skipped', 0)) for a in r.iter('assembly'))
    print(f"{p} passed, {f} failed, {s} skipped")
    sys.exit(0 if p > 0 and f == 0 else 1)
except Exception as e:
    print("0 passed, 1 failed")
    sys.exit(1)
PY
