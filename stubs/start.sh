#!/usr/bin/env bash
# Start command: builds if needed, makes the serial links, starts the trigger box stand-in and
# then the program. Port 3 (/dev/ttyUSB3) is the box's line, port 1 (/dev/ttyUSB1) the nav line.
# Lines typed here go to the box as hex bytes; nav lines are written into $NAV_END.
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
app="$root/src/bin/Debug/net48/Trigger4version4.exe"
box="$root/stubs/Trig4Box/bin/Debug/net48/Trig4Box.exe"
BOX_END=${BOX_END:-/tmp/trig4-box}
NAV_END=${NAV_END:-/tmp/trig4-nav}
[ -f "$app" ] || dotnet build "$root/src/Trigger4version4.vbproj" >/dev/null
[ -f "$box" ] || dotnet build "$root/stubs/Trig4Box/Trig4Box.vbproj" >/dev/null

pids=()
finish() { kill "${pids[@]}" 2>/dev/null || true; }
trap finish EXIT
rm -f /dev/ttyUSB3 /dev/ttyUSB1 "$BOX_END" "$NAV_END"
socat pty,raw,echo=0,link=/dev/ttyUSB3 pty,raw,echo=0,link="$BOX_END" & pids+=($!)
socat pty,raw,echo=0,link=/dev/ttyUSB1 pty,raw,echo=0,link="$NAV_END" & pids+=($!)
for _ in $(seq 50); do
  [ -e /dev/ttyUSB3 ] && [ -e "$BOX_END" ] && [ -e /dev/ttyUSB1 ] && [ -e "$NAV_END" ] && break
  sleep 0.1
done
mono "$box" "$BOX_END" 0<&0 & pids+=($!)
echo "box stand-in on $BOX_END, nav end on $NAV_END; program output in ${TMPDIR:-/tmp}/trigger4.log"
MONO_IOMAP=all mono "$app" > "${TMPDIR:-/tmp}/trigger4.log" 2>&1
