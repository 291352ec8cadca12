#!/usr/bin/env bash
# Builds the program and starts it under Mono (MONO_IOMAP=all lets its backslash paths work).
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
dotnet build src/DualUpdater.vbproj -nologo -v q
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono DualUpdater.exe
