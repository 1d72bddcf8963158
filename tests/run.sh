#!/usr/bin/env bash
# Builds both programs and the tests, then runs the tests under Mono: on the display in $DISPLAY,
# or on a new Xvfb with openbox (minimizing to the tray needs a window manager).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:97
  Xvfb "$DISPLAY" -screen 0 1024x768x24 >/dev/null 2>&1 & xvfb=$!
  sleep 1
  openbox >/dev/null 2>&1 & wm=$!
  trap 'kill $wm $xvfb' EXIT
  sleep 1
fi
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
log=$(mktemp)
status=0
mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe tests/bin/Debug/net48/Tests.dll \
  -noappdomain -parallel none | tee "$log" || status=$?
# the runner's summary as the plain closing line: N passed, N failed
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
  awk '{ printf "%d passed, %d failed, %d skipped\n", $1 - $2 - $3 - $4, $2 + $3, $4 }'
rm -f "$log"
exit $status
