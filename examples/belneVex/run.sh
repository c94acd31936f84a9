#!/usr/bin/env bash
# Starts the SQL Server stand-in with Articoli.sql on the port App.config names, then the example host.
set -u
cd "$(dirname "$0")"
export LANG=it_IT.UTF-8 MONO_IOMAP=all
data=$(mktemp -d)
dotnet ../../stubs/SqlServer/bin/Debug/SqlServer.dll --port 14330 --data "$data" --schema Articoli.sql > "$data/server.log" 2>&1 &
server=$!
trap 'kill $server; rm -rf "$data"' EXIT
until grep -q "listening on" "$data/server.log"; do kill -0 $server || { cat "$data/server.log"; exit 1; }; sleep 0.2; done
mono bin/Debug/belneVexExample.exe
