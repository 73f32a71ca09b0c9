#!/usr/bin/env bash
# Starts WebServiceSource (FrmSMC) here on the stand-ins of stubs/: the scapi_ope card reader,
# reading the card file given as $1 (SMARTCARD_FILE).
# Under xvfb-run when there is no display.
set -euo pipefail
card=$(realpath "$1")
cd "$(dirname "$0")/.."
mkdir -p build
gcc -shared -fPIC -O2 -o build/libscapi_ope.so stubs/scapi_ope/scapi_ope.c
dotnet build 002_WebServiceSource/src -c Release -nologo -v q >/dev/null
export LD_LIBRARY_PATH="$PWD/build${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all SMARTCARD_FILE="$card"
exe=002_WebServiceSource/src/bin/Release/net48/WebServiceSource.exe
if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
