#!/usr/bin/env bash
# Starts the program with what it needs: builds it, starts MariaDB and the SQL Server stand-in
# (database "Tellano" created from src/Tellano.sql on first start, kept in data/), then the program.
# Without a display, run it as: xvfb-run -a bash scripts/start.sh
set -e
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build DataManagerOne.sln -nologo -v q
bash scripts/start-mariadb.sh
mkdir -p data
server=stubs/SqlServer/bin/Debug/SqlServerStandIn.exe
mono "$server" --port 14330 --data "$PWD/data" --init Tellano="$PWD/src/Tellano.sql" &
trap 'kill $! 2>/dev/null' EXIT
sleep 2
cd src/bin/Debug && mono DataManagerOne.exe
