#!/usr/bin/env bash
# Builds every program and runs all tests. The window tests need a screen: run it as
# `xvfb-run -a ./test.sh` where there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build XPacDemos.slnx
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
output=$(mktemp)
# Under Xvfb, Mono's first connection to the display fails now and then ("Could not open
# display"); only a run that failed that way is repeated, at most three runs in all.
for attempt in 1 2 3; do
    status=0
    mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/*/bin/Debug/net48/*Tests.dll | tee "$output" || status=$?
    grep -q "Could not open display" "$output" || break
done
rm -f "$output"
exit $status
