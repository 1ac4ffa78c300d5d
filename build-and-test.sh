#!/bin/bash
# Builds the six controls and the tests, then runs the tests under a virtual display.
set -e
cd "$(dirname "$0")"
dotnet build Calvavan.sln
export MONO_IOMAP=all LD_LIBRARY_PATH=/usr/lib/lp_solve
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/bin/Debug/net48/Calvavan.Tests.dll
