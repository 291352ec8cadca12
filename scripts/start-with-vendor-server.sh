#!/usr/bin/env bash
# Builds the program and the vendor-server stand-in (stubs/VendorServer, with the setup stand-in
# it offers), starts the stand-in on 127.0.0.1:PORT (PORT=50303 unless set; arguments go to the
# stand-in, e.g. --offer 1.40 --file DualMikeSetup.exe --dir FOLDER) and runs the program with
# http_proxy pointing at it, so the DualMike code and Update SW reach it. The stand-in stops with
# the program.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
PORT=${PORT:-50303}
dotnet build src/DualUpdater.vbproj -nologo -v q
dotnet build stubs/VendorServer -nologo -v q
mono stubs/VendorServer/bin/Debug/net48/VendorServer.exe "$PORT" "$@" &
server=$!
trap 'kill $server 2>/dev/null' EXIT
cd src/bin/Debug/net48
MONO_IOMAP=all http_proxy=http://127.0.0.1:$PORT mono DualUpdater.exe
