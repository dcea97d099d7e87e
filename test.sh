#!/usr/bin/env bash
# Builds everything and runs the tests under Mono and Xvfb.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build LORDEREL.slnx -c Release -nologo -v q
# Stand-ins left by an interrupted run would hold the test ports.
pkill -f "(SqlServer|Banxico).dll (14331|18081) " || true
pkill -f "aiosmtpd -n -l 127.0.0.1:2526" || true
export FONTCONFIG_FILE=$PWD/fonts.conf
cd tests/LORDEREL.Tests/bin/Release/net48
# The runner sits beside the program, which finds its reports under Application.StartupPath.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* .
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  timeout 2400 mono xunit.console.exe LORDEREL.Tests.dll -noappdomain "$@"
