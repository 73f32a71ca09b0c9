#!/usr/bin/env bash
# Builds both programs, the stand-ins and the tests, then runs every test under Mono.
set -euo pipefail
cd "$(dirname "$0")/.."
mkdir -p build
rm -f build/*.Tests.xml
gcc -shared -fPIC -O2 -o build/libscapi_ope.so stubs/scapi_ope/scapi_ope.c
dotnet build tests/WebServiceSource.Tests -c Release -nologo -v q
dotnet build tests/HardwareAgent.Tests -c Release -nologo -v q
bash stubs/webservice-config.sh http://127.0.0.1:8732 > tests/WebServiceSource.Tests/bin/Release/net48/WebServiceSource.exe.config
for exe in WebServiceSource HardwareAgent; do
  bash stubs/webservice-config.sh http://127.0.0.1:8732 http://127.0.0.1:8733 > tests/HardwareAgent.Tests/bin/Release/net48/$exe.exe.config
done
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472)/xunit.console.exe
export LD_LIBRARY_PATH="$PWD/build${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all
status=0
xvfb-run -a mono "$runner" tests/WebServiceSource.Tests/bin/Release/net48/WebServiceSource.Tests.dll -noshadow \
  -xml build/WebServiceSource.Tests.xml || status=1
# HardwareAgent's card reader looks for its library beside the entry assembly: no app domain;
# the card sign-in that the agent runs lets Windows Forms process its messages: a display.
xvfb-run -a mono "$runner" tests/HardwareAgent.Tests/bin/Release/net48/HardwareAgent.Tests.dll -noshadow -appdomains denied \
  -xml build/HardwareAgent.Tests.xml || status=1
python3 - build/*.Tests.xml <<'PY'
import sys, xml.etree.ElementTree as ET
p = f = 0
for x in sys.argv[1:]:
    for a in ET.parse(x).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0))
print(f"{p} passed, {f} failed")
PY
exit $status
