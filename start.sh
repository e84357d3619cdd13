#!/usr/bin/env bash
# Starts the program: builds it, starts the SQL Server and error-report stand-ins on 127.0.0.1,
# creates or versions the database with part NCM.Database's tool, then runs the desktop (under Xvfb if there is no display).
# Usage: bash start.sh [program arguments, e.g. -u::admin -p::admin -sqldebug]; data stays in ./data.
set -eu
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build CyvoFen.sln -nologo -v q -clp:ErrorsOnly
mkdir -p data
dotnet stubs/SqlServer/bin/Debug/SqlServer.dll --port 1433 --data data/sql > data/sqlserver.log 2>&1 &
sql_pid=$!
mono stubs/ErrorReporting/bin/Debug/ErrorReportingService.exe --port 8731 --data data/ErrorReports > data/errorreporting.log 2>&1 &
errors_pid=$!
trap 'kill $sql_pid $errors_pid 2>/dev/null' EXIT
for _ in $(seq 1 50); do (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
mono NCM.Database/src/bin/Debug/NCM.Database.exe "Server=127.0.0.1,1433;Database=NCM;User ID=sa;Password=sa"
cd CyvoFen.Desktop/src/bin/Debug
if [ -n "${DISPLAY:-}" ]; then mono CyvoFen.Desktop.exe "$@"; else xvfb-run -a mono CyvoFen.Desktop.exe "$@"; fi
