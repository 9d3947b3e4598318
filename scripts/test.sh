#!/usr/bin/env bash
# Builds every project and runs every test; ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
bash scripts/install.sh || exit 1
export MONO_IOMAP=all
for proj in 002_Maraton/src/Maraton.vbproj 003_MaratonResources/src/MaratonResources.vbproj 004_Maraton/src/Maraton.vbproj 001_MaratonAdmin/src/MaratonAdmin.vbproj \
            tests/Maraton.Tests/Maraton.Tests.vbproj tests/MaratonAdmin.Tests/MaratonAdmin.Tests.vbproj; do
  dotnet build "$proj" -nologo -v q || { echo "build failed: $proj"; echo "0 passed, 1 failed"; exit 1; }
done
# The web tests talk to the site as scripts/web.sh serves it; the mail it sends lands in $SMTP_DIR.
# They use a copy of the site with its own database, made from database/schema.sql and removed after.
export WEB_PORT="${TEST_WEB_PORT:-18080}" SMTP_DIR="$(mktemp -d)"
export WEB_APP="$SMTP_DIR/app"
export WEB_URL="http://127.0.0.1:$WEB_PORT/"
setsid bash scripts/web.sh > "$SMTP_DIR/web.log" 2>&1 &
web=$!
trap 'kill -- -$web 2>/dev/null; wait $web 2>/dev/null; rm -rf "$SMTP_DIR"' EXIT
for i in $(seq 1 180); do
  [ "$(curl -s -o /dev/null -w '%{http_code}' "$WEB_URL")" = 200 ] && break
  kill -0 $web 2>/dev/null || { cat "$SMTP_DIR/web.log"; break; }
  sleep 1
done
runner="$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
passed=0; failed=0
for dll in tests/Maraton.Tests/bin/Debug/net48/Maraton.Tests.dll tests/MaratonAdmin.Tests/bin/Debug/net48/MaratonAdmin.Tests.dll; do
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
