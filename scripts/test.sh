#!/usr/bin/env bash
# Builds the solution, starts the stand-ins, and runs every test project under Mono and Xvfb.
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
cd "$ROOT"
export MONO_IOMAP=all
dotnet build -nologo -v q MyTSp.slnx
source scripts/standins.sh
source scripts/slapd.sh   # the directory of the LibP example's Active Directory logins
# One X display (Xvfb) for all GUI tests; -noreset keeps it from resetting (and refusing clients for a
# moment) each time the last test process lets go of it.
n=$((100 + RANDOM % 400)); while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp -noreset > /dev/null 2>&1 & xvfb=$!
trap 'kill $xvfb 2>/dev/null' EXIT
export DISPLAY=:$n; sleep 1
fail=0; log=$(mktemp)
for t in tests/*/*.vbproj; do
  dotnet test -nologo "$t" 2>&1 | tee -a "$log" || fail=1
done
# One closing line for all test projects: "N passed, N failed".
grep -Eo 'Failed: +[0-9]+, Passed: +[0-9]+' "$log" | awk '{f+=$2; p+=$4} END {printf "%d passed, %d failed\n", p, f}'
exit $fail
