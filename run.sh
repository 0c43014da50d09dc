#!/usr/bin/env bash
# bash run.sh test   builds everything and runs the tests against a fresh SQL Server stand-in on
#                    127.0.0.1:1433, where LIS's own connection setting points.
# bash run.sh start [file.sql ...]
#                    builds LIS and starts it with the SQL Server stand-in on 127.0.0.1:1433, whose
#                    data stays in data/LIS.db; the schema src/LIS.sql runs when that file is new,
#                    and any SQL files named run at start too.
set -euo pipefail
cd "$(dirname "$0")"
mode=${1:-}
shift || true

# Starts the stand-in on port $1 with the data file and SQL files that follow; stops it on exit.
start_server() {
  local port=$1; shift
  trap 'kill ${server:-} 2>/dev/null || true; rm -rf "${work:-}"' EXIT
  if (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then echo "port $port is already in use" >&2; exit 1; fi
  dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll "$@" --port "$port" &
  server=$!
  for _ in $(seq 150); do
    (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null && return
    kill -0 "$server" 2>/dev/null || { echo "the SQL Server stand-in did not start" >&2; exit 1; }
    sleep 0.2
  done
  echo "the SQL Server stand-in did not listen on port $port" >&2; exit 1
}

dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q
case "$mode" in
  test)
    dotnet build tests/LIS.Tests/LIS.Tests.vbproj -nologo -v q
    work=$(mktemp -d)
    start_server 1433 "$work/LIS.db" src/LIS.sql
    runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
    status=0
    # Xvfb without -noreset resets when its last client leaves and drops a client that connects meanwhile.
    # The tests run in the runner's own app domain: unloading a separate one aborts the timer thread while
    # it sorts the connection pool's timers, and the runner then hangs.
    xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono "$runner" tests/LIS.Tests/bin/Debug/net48/LIS.Tests.dll \
      -parallel none -appdomains denied | tee "$work/out" || status=$?
    totals=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$work/out" | tail -n 1)
    read -r total errors failed skipped <<<"$(echo "$totals" | tr -cs '0-9' ' ')"
    echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"
    exit "$status"
    ;;
  start)
    dotnet build src/LIS.vbproj -nologo -v q
    mkdir -p data
    schema=()
    [ -e data/LIS.db ] || schema=(src/LIS.sql)
    start_server 1433 data/LIS.db "${schema[@]}" "$@"
    mono src/bin/Debug/net48/LIS.exe
    ;;
  *)
    echo "usage: bash run.sh test | bash run.sh start [file.sql ...]" >&2; exit 2
    ;;
esac
