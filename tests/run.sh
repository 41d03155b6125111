#!/usr/bin/env bash
# Builds the program, its stubs and the tests, then runs the tests under Mono in a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/iDumpClassic2013.Tests -o out/tests
export MONO_IOMAP=all
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
  out/tests/iDumpClassic2013.Tests.dll -parallel none "$@"
