#!/usr/bin/env bash
# Builds every program and runs all tests. The window tests need a screen: run it as
# `xvfb-run -a ./test.sh` where there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build XPacDemos.slnx
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/*/bin/Debug/net48/*Tests.dll
