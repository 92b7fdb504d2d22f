#!/usr/bin/env bash
# The project's test command: installs what is missing (Debian packages), starts the database
# stand-in and, without a DISPLAY, Xvfb; builds everything and runs all tests under Mono.
# Exits non-zero when a build or a test fails.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
need=()
for p in mono-devel libgdiplus mariadb-server xvfb socat gcc; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
stubs/mariadb/start-db.sh
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1400x900x24 >/dev/null 2>&1 &
  export DISPLAY=:97
  sleep 1
fi
mkdir -p stubs/serial/bin
gcc -shared -fPIC -o stubs/serial/bin/modemlines.so stubs/serial/modemlines.c -ldl
dotnet build Weighbridge.sln -nologo -v:q
packages=$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: *//')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
status=0 passed=0 failed=0
for t in MonitoringVaga.Tests LibraTool.Tests; do
  dir="tests/$t/bin/Debug/net48"
  [ -f "$dir/$t.dll" ] || continue
  # A throwaway HOME keeps the settings that the tests save (Mono's registry) away from the user's.
  out=$(cd "$dir" && HOME=$(mktemp -d) LD_PRELOAD="$root/stubs/serial/bin/modemlines.so" MONO_IOMAP=all \
        timeout 900 mono "$runner" "$t.dll" -parallel none -noappdomain -verbose 2>&1) || status=1
  echo "$out"
  line=$(echo "$out" | grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' | tail -1)
  [ -n "$line" ] || { status=1; continue; }
  read -r total errors fail <<<"$(echo "$line" | grep -oE '[0-9]+' | tr '\n' ' ')"
  passed=$((passed + total - errors - fail)) failed=$((failed + errors + fail))
done
echo "tests: $passed passed, $failed failed"
exit $status
