#!/usr/bin/env bash
# Builds the solution, runs the tests under Mono (under Xvfb where there is no display) and ends with "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
if [ -f stubs/native/Makefile ]; then make -s -C stubs/native || exit 1; fi
dotnet build QUARIDOR.sln -nologo -v:q -clp:ErrorsOnly || exit 1
pkgs=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
run="mono"; [ -z "${DISPLAY:-}" ] && run="xvfb-run -a mono"
log=$(mktemp)
# libgdiplus sometimes aborts the whole Mono process (a double free in its own code), and Mono's crash reporter may
# then hang, or a program that a test started live on: Mono runs no debugger, the output goes to a file, what is left of
# the run's process group is killed, and the run is made once more after such an abort or a time-out.
for attempt in 1 2; do
  MONO_IOMAP=all MONO_DEBUG=no-gdb-backtrace timeout -k 30 1800 $run \
    "$pkgs/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/QUARIDOR.Tests.dll -noshadow -parallel none "$@" > "$log" 2>&1 < /dev/null &
  wait $!; rc=$?
  kill -9 -- -$! 2>/dev/null
  cat "$log"
  sum=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tail -1)
  [ -n "$sum" ] && break
  grep -q 'Native Crash Reporting' "$log" || [ "$rc" -eq 124 ] || [ "$rc" -eq 137 ] || break
  echo "the test process died in native code or timed out: run again"
done
[ -z "$sum" ] && { echo "0 passed, 1 failed"; exit 1; }
read -r total errors failed skipped <<<"$(echo "$sum" | tr -dc '0-9 ,' | tr ',' ' ')"
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"
[ $((errors + failed)) -eq 0 ] && [ "$total" -gt 0 ]
