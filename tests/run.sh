#!/usr/bin/env bash
# Builds the solution and runs every test project under Mono and Xvfb, then prints the counts
# alone on the last line as "N passed, N failed".
set -o pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
log=$(mktemp)
dotnet build Tormeza.sln -nologo -v q 2>&1 | tail -n 30 || { echo "0 passed, 1 failed"; exit 1; }
xvfb-run -a dotnet test Tormeza.sln --no-build -nologo 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
passed=$(grep -oE 'Passed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
failed=$(grep -oE 'Failed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
[ "$rc" -ne 0 ] && [ "$failed" -eq 0 ] && failed=1
echo "$passed passed, $failed failed"
exit $rc
