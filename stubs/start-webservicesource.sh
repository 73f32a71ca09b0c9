#!/usr/bin/env bash
# Starts WebServiceSource (FrmSMC) here on the stand-ins of stubs/: the scapi_ope card reader,
# reading the card file given as $1 (SMARTCARD_FILE), and the DOPA web services on 127.0.0.1:8731,
# answering from the data file given as $2. The exe's config points the service URLs at it.
# Under xvfb-run when there is no display.
set -euo pipefail
card=$(realpath "$1") data=$(realpath "$2") port=8731
cd "$(dirname "$0")/.."
mkdir -p build
gcc -shared -fPIC -O2 -o build/libscapi_ope.so stubs/scapi_ope/scapi_ope.c
dotnet build 002_WebServiceSource/src -c Release -nologo -v q >/dev/null
dotnet build stubs/DopaStandIn -c Release -nologo -v q >/dev/null
exe=002_WebServiceSource/src/bin/Release/net48/WebServiceSource.exe
bash stubs/webservice-config.sh "http://127.0.0.1:$port" > "$exe.config"
mono stubs/DopaStandIn/bin/Release/net48/DopaStandIn.exe "$data" $port &
trap 'kill $!' EXIT
export LD_LIBRARY_PATH="$PWD/build${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all SMARTCARD_FILE="$card"
if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
