#!/usr/bin/env bash
# Starts the console under Mono with its stand-ins: builds it, makes the database file from
# src/Database.sql where none exists, starts the powerbase stand-in on two pseudo-terminals
# (/dev/ttyUSB90 start/finish, /dev/ttyUSB91 pit lane) with the scenario named, then the program.
# Usage: ./run.sh [scenario.txt]    Database: $SSD_DB, default ~/SSDConsole.mdb
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/SSDConsole.vbproj -nologo -v q
db="${SSD_DB:-$HOME/SSDConsole.mdb}"
[ -f "$db" ] || { sqlite3 "$db" < src/Database.sql; echo "Database made: $db (pick it in File > Preferences)"; }
log=$(bash stubs/Powerbase/start-units.sh "${1:-stubs/Powerbase/example.txt}")
echo "Powerbase stand-in: /dev/ttyUSB90 (start/finish), /dev/ttyUSB91 (pit lane); its output: $log"
# Lets Mono's SerialPort open a pseudo-terminal (see stubs/Powerbase/ptyshim.c).
export LD_PRELOAD="${UNITS_DIR:-/tmp/ssd-units}/ptyshim.so"
# Mono's local application data folder (the licence's trial file) may not exist yet on Linux.
mkdir -p "${XDG_DATA_HOME:-$HOME/.local/share}"
export MONO_IOMAP=all ALSA_CONFIG_PATH="$PWD/stubs/alsa-null.conf"
if [ -n "${DISPLAY:-}" ]; then
  mono src/bin/Debug/net48/SSDConsole.exe
else
  xvfb-run -a mono src/bin/Debug/net48/SSDConsole.exe
fi
