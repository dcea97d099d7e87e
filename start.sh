#!/usr/bin/env bash
# Starts the stand-ins on this machine's ports (src/App.config), then the program under Mono.
# Usage: bash start.sh RATES_FILE   (one "yyyy-MM-dd;rate" line a day, served as Banxico's)
set -e
cd "$(dirname "$0")"
tasas=$(realpath "${1:?usage: bash start.sh RATES_FILE}")
dotnet build LORDEREL.slnx -c Release -nologo -v q
mkdir -p run && rm -f run/lorderel.db
trap 'kill $(jobs -p) 2>/dev/null' EXIT
dotnet stubs/SqlServer/bin/Release/net10.0/SqlServer.dll 14330 run/lorderel.db db/LORDEREL.sql stubs/SqlServer/seed.sql &
dotnet stubs/Banxico/bin/Release/net10.0/Banxico.dll 18080 "$tasas" &
/usr/bin/python3 -u -m aiosmtpd -n -l 127.0.0.1:2525 > run/correo.log 2>&1 &
for port in 14330 18080 2525; do
  until (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; do sleep 0.2; done
done
echo "Mail received goes to run/correo.log"
export FONTCONFIG_FILE=$PWD/fonts.conf
cd src/bin/Release/net48
mkdir -p C:/LORDEREL/PDFs C:/LANSANOR-ERP/PDFs
MONO_IOMAP=all mono LORDEREL.exe
