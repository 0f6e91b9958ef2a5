#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under Mono inside a virtual display.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build DataManagerOne.sln -nologo -v q || exit 1
# The tests start from the settings' defaults: forget user settings saved by earlier test runs.
rm -rf "$HOME"/.local/share/*/DataManagerOne.Tests_*
# Mono's file dialogs reopen the last folder they saw; a folder of an earlier checkout may be gone.
rm -f "$HOME/.mono/mwf_config"
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472)/xunit.console.exe
out=$(mktemp)
# A window manager (openbox) on the virtual display: minimising a window needs one.
xvfb-run -a -s "-screen 0 1600x1000x24" sh -c 'openbox >/dev/null 2>&1 & sleep 1; exec mono "$0" "$@"' \
  "$runner" tests/DataManagerOne.Tests/bin/Debug/DataManagerOne.Tests.dll -noshadow -parallel none 2>&1 | tee "$out"
rc=${PIPESTATUS[0]}
# Closing line in the plain form: "N passed, N failed, N skipped".
line=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" "$out" | tail -1)
if [ -n "$line" ]; then
  t=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line"); e=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
  f=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line"); s=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
  echo "$((t - f - s)) passed, $((f + e)) failed, $s skipped"
fi
rm -f "$out"
exit $rc
