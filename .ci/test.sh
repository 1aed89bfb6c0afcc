#!/usr/bin/env bash
# The README's test command: builds the test projects (and with them both programs and stubs/) and
# runs every test project under Mono with xunit's console runner.
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
total=0; failed=0; status=0
for proj in tests/*/*.vbproj; do
  dotnet build "$proj" -nologo -v q || { echo "build failed: $proj"; exit 1; }
  name=$(basename "$proj" .vbproj)
  out=$(ls -d "$(dirname "$proj")"/bin/Debug/net48)
  log=$(mktemp)
  (cd "$out" && timeout 1500 xvfb-run -a mono "$runner" "$name.dll" -parallel none -noshadow) 2>&1 | tee "$log"
  [ "${PIPESTATUS[0]}" = 0 ] || status=1
  line=$(grep -E "Total: [0-9]+" "$log" | tail -1)
  [ -n "$line" ] || { status=1; continue; }
  t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); s=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  total=$((total + t - s)); failed=$((failed + f + e))
done
echo "$((total - failed)) passed, $failed failed"
[ "$failed" = 0 ] || status=1
exit $status
