#!/usr/bin/env bash
# Builds the solution and runs every test project with xunit's console runner under Mono and
# Xvfb (the runner sits beside the Tormeza tests and their copy of res\, so that the program's
# Application.StartupPath finds its templates), then prints the counts alone on the last line as
# "N passed, N failed".
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
log=$(mktemp)
if ! dotnet build Tormeza.sln -nologo -v q > "$log" 2>&1; then
    grep -E "error" "$log" | sort -u | head -n 40
    echo "0 passed, 1 failed"
    exit 1
fi
out=tests/Tormeza.Tests/bin/Debug/net48
timeout 3000 xvfb-run -a mono "$out/xunit.console.exe" \
    tests/ZenreLin.Tests/bin/Debug/net48/ZenreLin.Tests.dll "$out/Tormeza.Tests.dll" -parallel none 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
read -r total errors failed skipped < <(grep -E "^ +[A-Za-z.]+ +Total: " "$log" |
    sed -E 's/.*Total: +([0-9]+), Errors: +([0-9]+), Failed: +([0-9]+), Skipped: +([0-9]+).*/\1 \2 \3 \4/' |
    awk '{t+=$1; e+=$2; f+=$3; s+=$4} END {print t+0, e+0, f+0, s+0}')
failed=$((failed + errors))
[ "$rc" -ne 0 ] && [ "$failed" -eq 0 ] && failed=1
echo "$((total - failed - skipped)) passed, $failed failed"
exit $rc
