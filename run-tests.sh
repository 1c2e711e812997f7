#!/bin/bash
# Builds every part and runs all tests under Mono; ConfigWin's tests need an X display, so Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build ConfigWin.slnx
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
xvfb-run -a mono "$runner" \
  tests/Libraries.Tests/bin/Debug/net48/Libraries.Tests.dll \
  tests/ConfigWin.Tests/bin/Debug/net48/ConfigWin.Tests.dll
