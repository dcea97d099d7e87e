#!/usr/bin/env bash
# Builds everything and runs the tests under Mono and Xvfb, each test class in a runner of its own
# (the program keeps its state in shared forms and globals); arguments go to one runner instead.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build LORDEREL.slnx -c Release -nologo -v q
export FONTCONFIG_FILE=$PWD/fonts.conf
cd tests/LORDEREL.Tests
clases=$(sed -n 's/^Public Class \([A-Za-z]*Tests\)$/LORDEREL.Tests.\1/p' *.vb)
cd bin/Release/net48
# The runner sits beside the program, which finds its reports under Application.StartupPath.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* .
# One X server for every runner; it writes its display number once it takes connections, and
# -noreset keeps it from resetting, and refusing a runner, when the one before lets go.
pantalla=$(mktemp)
Xvfb -displayfd 5 -noreset -screen 0 1280x1024x24 5>"$pantalla" 2>/dev/null &
trap "kill $! 2>/dev/null; rm -f $pantalla" EXIT
for _ in $(seq 600); do [ -s "$pantalla" ] && break; sleep 0.1; done
export DISPLAY=:$(cat "$pantalla")
correr() {
  # Stand-ins left by an interrupted run would hold the test ports.
  pkill -f "(SqlServer|Banxico).dll (14331|18081) " || true
  pkill -f "aiosmtpd -n -l 127.0.0.1:2526" || true
  MONO_IOMAP=all timeout 900 mono xunit.console.exe LORDEREL.Tests.dll -noappdomain "$@"
}
if [ $# -gt 0 ]; then correr "$@"; exit; fi
rc=0
for clase in $clases; do correr -class "$clase" || rc=1; done
exit $rc
