#!/usr/bin/env bash
# Builds and opens the updater Instalador.exe under Mono (on $DISPLAY, or on Xvfb).
set -uo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh || exit 1
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    mono src/bin/Debug/Instalador.exe
else
    xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/Instalador.exe
fi
