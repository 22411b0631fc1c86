#!/usr/bin/env bash
# Builds both programs, the stand-ins and the tests, starts the SQL Server stand-in on a free
# loopback port with a fresh data folder, runs every test project under Xvfb and prints
# "N passed, N failed". Exits non-zero on any failure.
set -u
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth >/dev/null || exit 1
fi
dotnet build All.sln -c Release -nologo -v q || exit 1
export MONO_IOMAP=all
strPort=$(python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
strData=$(mktemp -d)
mono stubs/SqlServer/bin/Release/net48/SqlServer.exe "$strPort" "$strData" \
  001_BrivoVex/src/Database 002_ValtatiaFireEmergencyDownload/src/Database > "$strData/server.log" 2>&1 &
intServer=$!
trap 'kill $intServer 2>/dev/null' EXIT
for i in $(seq 100); do (echo > "/dev/tcp/127.0.0.1/$strPort") 2>/dev/null && break; sleep 0.2; done
export SQLSERVER_PORT=$strPort
strRunner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
intFailedRuns=0
for strProject in tests/*/*.vbproj; do
  strName=$(basename "$strProject" .vbproj)
  xvfb-run -a mono "$strRunner" "tests/$strName/bin/Release/net48/$strName.dll" -parallel none -noshadow \
    -xml "$strData/$strName.xml" || intFailedRuns=$((intFailedRuns + 1))
done
python3 - "$strData" <<'PY'
import glob, sys, xml.etree.ElementTree as ET
passed = failed = 0
for f in glob.glob(sys.argv[1] + "/*.xml"):
    for a in ET.parse(f).getroot().iter("assembly"):
        passed += int(a.get("passed", 0)); failed += int(a.get("failed", 0)) + int(a.get("errors", 0))
print(f"{passed} passed, {failed} failed")
PY
[ "$intFailedRuns" -eq 0 ]
