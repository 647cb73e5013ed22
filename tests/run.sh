#!/usr/bin/env bash
# Builds everything the tests reference (library, supervisor, stand-ins) and runs the tests under Mono and Xvfb.
set -uo pipefail
log=$(mktemp)
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q || exit 1
export MONO_IOMAP=all
# Mono has been seen to crash once in a while on leaving the runner, before the summary: that run is repeated once.
for try in 1 2; do
  xvfb-run -a -s "-screen 0 1600x1200x24" mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
    tests/bin/Debug/net48/Tests.dll -noshadow 2>&1 | tee "$log"
  summary=$(grep -aE "Total: [0-9]+" "$log" | tail -1)
  [ -n "$summary" ] && break
done
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$summary")
echo "$((total - failed - errors - skipped)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" -eq 0 ]
