#!/usr/bin/env bash
# Builds the program, starts the stand-ins (scripts/standins.sh) and runs MyTSp.exe under Mono with
# its MyTSp.exe.config. Works on a desktop and under `xvfb-run -a bash scripts/start.sh`.
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
cd "$ROOT"
dotnet build -nologo -v q 009_MyTSp/src/MyTSp.vbproj
source scripts/standins.sh
export MONO_IOMAP=all
cd 009_MyTSp/src/bin/Debug
exec mono MyTSp.exe "$@"
