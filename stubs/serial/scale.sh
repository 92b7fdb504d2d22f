#!/usr/bin/env bash
# Stand-in for a weighbridge scale (a device) on a serial port. socat makes a pty pair: ./COMn in
# the working directory is the port side that Mono's SerialPort opens as a path (run the program
# with LD_PRELOAD=stubs/serial/bin/modemlines.so so the pty accepts the DTR/RTS ioctls), and
# ./COMn.scale is the scale side, where this script writes, every half second, the bytes that the
# chosen protocol (MonitoringVaga's Komunikacija, layouts as MerlegAdatFeldolgozas reads them)
# sends for the weight in kg held in ./COMn.weight, which it rereads before each frame.
# Usage: stubs/serial/scale.sh PORTNUMBER PROTOCOL WEIGHT   e.g. scale.sh 3 3 12340
# While it runs, a new weight is put on the scale with e.g.   echo 15120.5 > COM3.weight
set -euo pipefail
port=COM$1 protocol=$2 weight=$3
frame() {
  case $protocol in
    3) printf 'ST,GS,+%8.2fkg\r\n' "$1" ;;
    4) printf '\002000000 00%06.0f\r' "$(awk "BEGIN{print $1*100}")" ;;
    6) printf 'WN%07.2fkg\r\n' "$1" ;;
    8) printf 'ST,GS,  %6.1fkg\r\n' "$1" ;;
    10) printf '{%.1f}\r\n' "$1" ;;
    11) printf 'T %.0f kg\r\n' "$1" ;;
    12) printf '%.1f@\r\n' "$1" ;;
    *) echo "protocol $protocol: no frame layout in this stand-in" >&2; exit 2 ;;
  esac
}
frame "$weight" >/dev/null
echo "$weight" > "./$port.weight"
socat pty,raw,echo=0,link="./$port" pty,raw,echo=0,link="./$port.scale" &
trap 'kill $! 2>/dev/null' EXIT
while [ ! -e "./$port.scale" ]; do sleep 0.1; done
while true; do w=$(<"./$port.weight"); weight=${w:-$weight}; frame "$weight" > "./$port.scale"; sleep 0.5; done
