#!/usr/bin/env bash
# Builds the solution, starts the stand-ins, and runs every test project under Mono and Xvfb.
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
cd "$ROOT"
export MONO_IOMAP=all
dotnet build -nologo -v q MyTSp.slnx
source scripts/standins.sh
fail=0
for t in tests/*/*.vbproj; do
  xvfb-run -a dotnet test --no-build -nologo "$t" || fail=1
done
exit $fail
