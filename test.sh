#!/usr/bin/env bash
# Builds everything and runs all tests under Mono, with Xvfb for the forms and, once it exists,
# the SQL Server stand-in on a free loopback port with a fresh data folder.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build -nologo -v q || exit 1

work=$(mktemp -d)
pids=()
cleanup() { for p in "${pids[@]}"; do kill "$p" 2>/dev/null; done; rm -rf "$work"; }
trap cleanup EXIT

free_port() { python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1",0)); print(s.getsockname()[1])'; }

display=99
while [ -e "/tmp/.X11-unix/X$display" ] || [ -e "/tmp/.X$display-lock" ]; do display=$((display + 1)); done
Xvfb ":$display" -screen 0 1280x1024x24 -nolisten tcp >"$work/xvfb.log" 2>&1 &
pids+=($!)
export DISPLAY=":$display"

if [ -d stubs/SqlServer ]; then
  port=$(free_port)
  dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll --port "$port" --data "$work/data" >"$work/sql.log" 2>&1 &
  pids+=($!)
  for _ in $(seq 1 100); do (echo >"/dev/tcp/127.0.0.1/$port") 2>/dev/null && break; sleep 0.2; done
  export LANMETO_TEST_CONNECTION="Data Source=127.0.0.1,$port;Initial Catalog=SIRKET01;User ID=sa;Password=sa;Pooling=false"
fi

runner=$(find "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe | head -1)
LANG=tr_TR.UTF-8 mono "$runner" tests/bin/Debug/net48/LanmeTo.Tests.dll -parallel none -noshadow | tee "$work/out.txt"
status=${PIPESTATUS[0]}
summary=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" "$work/out.txt" | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$summary")
if [ -z "$summary" ]; then
  [ -f "$work/sql.log" ] && tail -20 "$work/sql.log"
  echo "0 passed, 1 failed"
  exit 1
fi
failed=$((failed + errors))
echo "$((total - failed - skipped)) passed, $failed failed"
[ "$status" -eq 0 ] && [ "$failed" -eq 0 ]
