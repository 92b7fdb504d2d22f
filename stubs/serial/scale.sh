#!/usr/bin/env bash
# Stand-in for a weighbridge scale (a device) on a serial port. socat makes a pty pair: ./COMn in
# the working directory is the port side that Mono's SerialPort opens as a path (run the program
# with LD_PRELOAD=stubs/serial/bin/modemlines.so so the pty accepts the DTR/RTS ioctls), and
# ./COMn.scale is the scale side, where this script writes, every half second, the bytes that the
# chosen protocol (MonitoringVaga's Komunikacija, layouts as MerlegAdatFeldolgozas reads them)
# sends for the given weight in kg.
# Usage: stubs/serial/scale.sh PORTNUMBER PROTOCOL WEIGHT   e.g. scale.sh 3 3 12340
set -euo pipefail
port=COM$1 protocol=$2 weight=$3
socat pty,raw,echo=0,link="./$port" pty,raw,echo=0,link="./$port.scale" &
trap 'kill $! 2>/dev/null' EXIT
while [ ! -e "./$port.scale" ]; do sleep 0.1; done
case $protocol in
  3) frame=$(printf 'ST,GS,+%8.2fkg\r\n' "$weight") ;;
  4) frame=$(printf '\002000000 00%06.0f\r' "$(awk "BEGIN{print $weight*100}")") ;;
  6) frame=$(printf 'WN%07.2fkg\r\n' "$weight") ;;
  8) frame=$(printf 'ST,GS,  %6.1fkg\r\n' "$weight") ;;
  10) frame=$(printf '{%.1f}\r\n' "$weight") ;;
  11) frame=$(printf 'T %.0f kg\r\n' "$weight") ;;
  12) frame=$(printf '%.1f@\r\n' "$weight") ;;
  *) echo "protocol $protocol: no frame layout in this stand-in" >&2; exit 2 ;;
esac
while true; do printf '%s' "$frame" > "./$port.scale"; sleep 0.5; done
