#!/usr/bin/env bash
# Builds every project and runs every test; ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
bash scripts/install.sh || exit 1
export MONO_IOMAP=all
for proj in 002_Maraton/src/Maraton.vbproj 003_MaratonResources/src/MaratonResources.vbproj 001_MaratonAdmin/src/MaratonAdmin.vbproj \
            tests/Maraton.Tests/Maraton.Tests.vbproj; do
  dotnet build "$proj" -nologo -v q || { echo "build failed: $proj"; echo "0 passed, 1 failed"; exit 1; }
done
runner="$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
passed=0; failed=0
for dll in tests/Maraton.Tests/bin/Debug/net48/Maraton.Tests.dll; do
  out=$(mono "$runner" "$dll" 2>&1); echo "$out"
  line=$(echo "$out" | grep -E 'Total: [0-9]+' | tail -n 1)
  if [ -z "$line" ]; then failed=$((failed + 1)); continue; fi
  total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  errs=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  fail=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
  skip=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed + total - fail - skip)); failed=$((failed + fail + errs))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
