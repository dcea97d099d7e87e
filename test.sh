#!/usr/bin/env bash
# Builds everything and runs the tests under Mono and Xvfb.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build LORDEREL.slnx -c Release -nologo -v q
cd tests/LORDEREL.Tests/bin/Release/net48
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe LORDEREL.Tests.dll "$@"
