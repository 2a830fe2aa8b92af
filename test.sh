#!/usr/bin/env bash
# Builds and runs the tests under Mono and Xvfb, with the stand-ins they need: the pty shim that
# lets Mono's SerialPort open the powerbase stand-in's pseudo-terminals, and the null sound device;
# the settings the tests save go to a registry of their own, not the user's.
set -euo pipefail
cd "$(dirname "$0")"
gcc -shared -fPIC -o /tmp/ssd-ptyshim.so stubs/Powerbase/ptyshim.c -ldl
export LD_PRELOAD=/tmp/ssd-ptyshim.so MONO_IOMAP=all ALSA_CONFIG_PATH="$PWD/stubs/alsa-null.conf" MONO_REGISTRY_PATH="$(mktemp -d)"
xvfb-run -a dotnet test tests/SSDConsole.Tests.vbproj
