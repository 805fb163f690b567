#!/usr/bin/env bash
# Opens a screen of LabPrintNet: bash run.sh [screen class name], F005A_會計傳票 when none is given.
# Builds when needed, and starts the SQL Server stand-in (stubs/SqlServer) on this machine when it
# is not running, with its database under data/ (schema and seed on a new file).
set -e
cd "$(dirname "$0")"
PORT=14330
dotnet build -nologo -v q src/LabPrintNet.vbproj
dotnet build -nologo -v q stubs/SqlServer/SqlServer.vbproj
mkdir -p data
if ! (echo > /dev/tcp/127.0.0.1/$PORT) 2>/dev/null; then
  nohup mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe $PORT data/LabPrintNet.db src/Database/schema.sql src/Database/seed.sql > data/server.log 2>&1 &
  for i in $(seq 50); do (echo > /dev/tcp/127.0.0.1/$PORT) 2>/dev/null && break; sleep 0.2; done
fi
export MONO_IOMAP=all
exec mono src/bin/Debug/net48/LabPrintNet.exe "$@"
