#!/bin/sh
# Starts the powerbase stand-in (Powerbase.exe) on two pseudo-terminals it makes and links:
#   /dev/ttyUSB90   start/finish unit (pick /dev/ttyUSB90 in Settings)
#   /dev/ttyUSB91   pit lane unit     (pick /dev/ttyUSB91 in Settings)
# Usage: start-units.sh [SCENARIO [LOG]]
#   SCENARIO defaults to example.txt beside this script, LOG to $UNITS_DIR/powerbase.log;
#   UNITS_DIR (default /tmp/ssd-units) gets the build, ptyshim.so and the pids of what it starts
#   (a second call stops those first). Prints the log path on standard output.
# The console must run with LD_PRELOAD=$UNITS_DIR/ptyshim.so for Mono's SerialPort to open a pty.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dir=${UNITS_DIR:-/tmp/ssd-units}
scenario=$(realpath "${1:-$here/example.txt}")
mkdir -p "$dir"
log=${2:-$dir/powerbase.log}
if [ -f "$dir/pids" ]; then kill $(cat "$dir/pids") 2>/dev/null || true; rm -f "$dir/pids"; sleep 0.5; fi
rm -f /dev/ttyUSB90 /dev/ttyUSB91
if [ ! -f "$dir/bin/Powerbase.exe" ] || [ "$here/Powerbase.vb" -nt "$dir/bin/Powerbase.exe" ]; then
    mkdir -p "$dir/src"
    cp "$here/Powerbase.vb" "$here/Powerbase.vbproj" "$dir/src/"
    dotnet build "$dir/src/Powerbase.vbproj" -c Release -o "$dir/bin" --nologo -v q >&2
fi
[ -f "$dir/ptyshim.so" ] && [ "$dir/ptyshim.so" -nt "$here/ptyshim.c" ] || gcc -shared -fPIC -o "$dir/ptyshim.so" "$here/ptyshim.c" -ldl
mono "$dir/bin/Powerbase.exe" --sf /dev/ttyUSB90 --pl /dev/ttyUSB91 "$scenario" >"$log" 2>&1 </dev/null &
echo $! >>"$dir/pids"
n=0
while [ ! -e /dev/ttyUSB90 ] || [ ! -e /dev/ttyUSB91 ]; do
    n=$((n + 1)); [ $n -lt 100 ] || { echo "the stand-in made no ptys, see $log" >&2; exit 1; }; sleep 0.1
done
echo "$log"
