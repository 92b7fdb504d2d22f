#!/usr/bin/env bash
# Starts one program under Mono with the stand-ins: ./start.sh monitoringvaga | libratool
# (run ./test.sh once first: it installs the packages and builds everything).
# MonitoringVaga gets the scale stand-in on COM3 (protocol 3, 12340 kg) in the working folder
# .run/; both programs use the database stand-in on 127.0.0.1:3308.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
stubs/mariadb/start-db.sh
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :98 -screen 0 1400x900x24 >/dev/null 2>&1 &
  export DISPLAY=:98
  echo "no DISPLAY: running on Xvfb $DISPLAY"
fi
mkdir -p .run && cd .run
case "${1:-}" in
  monitoringvaga)
    "$root/stubs/serial/scale.sh" 3 3 12340 &
    trap 'kill $! 2>/dev/null' EXIT
    LD_PRELOAD="$root/stubs/serial/bin/modemlines.so" MONO_IOMAP=all mono "$root/MonitoringVaga/bin/Debug/net48/MonitoringVaga.exe" ;;
  libratool)
    MONO_IOMAP=all mono "$root/LibraTool/bin/Debug/net48/LibraTool.exe" ;;
  *) echo "usage: $0 monitoringvaga|libratool" >&2; exit 2 ;;
esac
