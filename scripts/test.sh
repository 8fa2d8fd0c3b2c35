#!/usr/bin/env bash
# Builds the solution, starts the stand-ins, and runs every test project under Mono and Xvfb.
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
cd "$ROOT"
export MONO_IOMAP=all
dotnet build -nologo -v q MyTSp.slnx
source scripts/standins.sh
fail=0; log=$(mktemp)
for t in tests/*/*.vbproj; do
  xvfb-run -a dotnet test -nologo "$t" 2>&1 | tee -a "$log" || fail=1
done
# One closing line for all test projects: "N passed, N failed".
grep -Eo 'Failed: +[0-9]+, Passed: +[0-9]+' "$log" | awk '{f+=$2; p+=$4} END {printf "%d passed, %d failed\n", p, f}'
exit $fail
