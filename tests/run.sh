#!/usr/bin/env bash
# Builds the whole solution and runs every test project under mono; last line: "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build CyvoFen.sln -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }

SQLSERVER_PORT="${SQLSERVER_PORT:-14330}"; export SQLSERVER_PORT
server_pid=""
server_dll=$(ls stubs/SqlServer/bin/Debug/SqlServer.dll 2>/dev/null || true)
if [ -n "$server_dll" ]; then
  data=$(mktemp -d)
  dotnet "$server_dll" --port "$SQLSERVER_PORT" --data "$data" > "${SQLSERVER_LOG:-$data/server.log}" 2>&1 &
  server_pid=$!
  for _ in $(seq 1 50); do (echo > /dev/tcp/127.0.0.1/$SQLSERVER_PORT) 2>/dev/null && break; sleep 0.2; done
fi

xvfb_pid=""
if [ -z "${DISPLAY:-}" ]; then
  n=97; while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp > /dev/null 2>&1 &
  xvfb_pid=$!; export DISPLAY=:$n; sleep 1
fi

runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
passed=0; failed=0
for proj in $(grep -oE 'tests[\\/][^"]+\.vbproj' CyvoFen.sln | tr '\\' /); do
  name=$(basename "$proj" .vbproj); dll="$(dirname "$proj")/bin/Debug/$name.dll"
  out=$(cd "$(dirname "$dll")" && mono "$runner" "$name.dll" -parallel none -noshadow 2>&1)
  echo "$out" | grep -vE "^\s*$" | tail -n 40
  line=$(echo "$out" | grep -E "Total: [0-9]+" | tail -n 1)
  if [ -z "$line" ]; then failed=$((failed + 1)); continue; fi
  total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  errs=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  fails=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
  skips=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed + total - fails - skips)); failed=$((failed + fails + errs))
done
[ -n "$server_pid" ] && kill "$server_pid" 2>/dev/null
[ -n "$xvfb_pid" ] && kill "$xvfb_pid" 2>/dev/null
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
