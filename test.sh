#!/usr/bin/env bash
# Installs, builds and runs every test assembly under Xvfb; ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
bash build.sh || exit 1
if [ -z "${DISPLAY:-}" ]; then
  # -noreset: otherwise the server resets each time its last client leaves and drops a
  # program that connects meanwhile.
  Xvfb :98 -screen 0 1280x1024x24 -noreset >/dev/null 2>&1 &
  XVFB=$!; trap 'kill $XVFB' EXIT; export DISPLAY=:98; sleep 2
fi
export MONO_IOMAP=all
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
total=0; failed=0; rc=0
for dll in */tests/bin/Debug/*.Tests.dll; do
  [ -e "$dll" ] || continue
  out=$(mktemp)
  mono "$runner" "$dll" -noappdomain -parallel none 2>&1 | tee "$out"
  line=$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' "$out" | tail -1)
  if [ -z "$line" ]; then echo "no summary from $dll"; rc=1; continue; fi
  t=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line")
  e=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
  f=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line")
  total=$((total + t)); failed=$((failed + f + e))
done
[ "$failed" -eq 0 ] || rc=1
echo "$((total - failed)) passed, $failed failed"
exit $rc
