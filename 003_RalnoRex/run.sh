#!/usr/bin/env bash
# Starts RalnoRex against its stand-ins: the SQL Server stand-in (stubs/SqlServer, database in
# $RALNOREX_DATA, default /tmp/ralnorex-data, port $RALNOREX_SQL_PORT, default 14330, created from Database/RalnoRex.sql) and the licence
# server stand-in (stubs/LicenseServer), writes the connection profile Connections.xml next to the
# program and runs it under Mono. With --launcher it runs tests/RalnoRex.Launcher instead (tries
# behind the licence gates; not a product build). Build first: ./test.sh or dotnet build Enterprise.sln
set -u
root=$(cd "$(dirname "$0")/.." && pwd)
data=${RALNOREX_DATA:-/tmp/ralnorex-data}; port=${RALNOREX_SQL_PORT:-14330}
dir=$root/003_RalnoRex/src/bin/Debug; exe=RalnoRex.exe
[ "${1:-}" = "--launcher" ] && { dir=$root/tests/RalnoRex.Launcher/bin/Debug; exe=RalnoRex.Launcher.exe; }
mkdir -p "$data"
dotnet "$root/stubs/SqlServer/bin/Debug/SqlServer.dll" --port $port --data "$data" \
  --schema "$root/003_RalnoRex/src/Database/RalnoRex.sql" & sql=$!
dotnet "$root/stubs/LicenseServer/bin/Debug/LicenseServer.dll" --port 8731 & lic=$!
trap 'kill $sql $lic 2>/dev/null' EXIT
sleep 3
echo '<Connections><Connection Name="LOCALE" Server="127.0.0.1,'$port'" Database="RalnoRex" User="sa" Password="x" Group="" /></Connections>' > "$dir/Connections.xml"
cd "$dir" && LANG=it_IT.UTF-8 MONO_IOMAP=all mono "$exe"
