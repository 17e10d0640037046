#!/usr/bin/env bash
# Builds the program, makes the sample databases next to it where they are missing, starts the
# stand-in servers and then SelleLio; "bash start.sh consignees" opens the consignee list.
set -e
cd "$(dirname "$0")"
dotnet build SelleLio.slnx -v q -nologo
bin=001_SelleLio/src/bin/Debug/net48
mkdir -p $bin/Data
[ -f $bin/Data/DataLSetting.NORTALIX ] || sqlite3 $bin/Data/DataLSetting.NORTALIX < stubs/data/settings.sql
for year in stubs/data/years/*.sql; do
  db=$bin/Data/$(basename "$year" .sql).NORTALIX
  [ -f "$db" ] || cat stubs/data/year.sql "$year" | sqlite3 "$db"
done
mono stubs/Servers/bin/Debug/net48/StubServers.exe stubs/data/consignees.json &
servers=$!
trap 'kill $servers' EXIT
sleep 1
MONO_IOMAP=all mono $bin/SelleLio.exe "$@"
