#!/usr/bin/env bash
# Builds, starts the stand-in services and opens MelmeTec.exe under Mono (on $DISPLAY, or on Xvfb).
set -uo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh || exit 1
bash scripts/backend.sh start || exit 1
trap 'bash scripts/printers.sh stop; bash scripts/ftp.sh stop; bash scripts/backend.sh stop' EXIT
bash scripts/ftp.sh start || exit 1
bash scripts/printers.sh start || exit 1
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    mono src/bin/Debug/MelmeTec.exe
else
    xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/MelmeTec.exe
fi
