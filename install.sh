#!/usr/bin/env bash
# Installs the Debian packages the console, its tests and its stand-ins need (run as root).
set -euo pipefail
pkgs="mono-complete libmono-sqlite4.0-cil libsqlite3-0 sqlite3 xvfb xauth gcc"
if ! dpkg -s $pkgs >/dev/null 2>&1; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q $pkgs
fi
