#!/usr/bin/env bash
# Runs the xunit tests under Mono (with a display for the forms) and prints "N passed, N failed".
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
runner=$(ls "$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=$(xvfb-run -a mono "$runner" tests/CitizenServ.Tests/bin/Debug/net48/CitizenServ.Tests.dll -parallel none 2>&1)
echo "$out"
line=$(echo "$out" | grep -E 'Total: [0-9]+' | tail -1)
total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); failed=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/'); skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
[ -n "$line" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((total - failed - errors - skipped)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" = 0 ]
