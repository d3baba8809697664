#!/usr/bin/env bash
# Builds everything, starts the stand-in services and runs the tests under Mono on Xvfb.
set -uo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh || exit 1
bash scripts/backend.sh start || exit 1
trap 'bash scripts/printers.sh stop; bash scripts/ftp.sh stop; bash scripts/backend.sh stop' EXIT
bash scripts/ftp.sh start || exit 1
bash scripts/printers.sh start || exit 1
export MONO_IOMAP=all
salida=$(mktemp)
xvfb-run -a -s "-screen 0 1280x1024x24" \
    mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
    tests/bin/Debug/MelmeTec.Tests.dll -parallel none -noshadow "$@" 2>&1 | tee "$salida"
estado=${PIPESTATUS[0]}
resumen=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$salida" | tail -n 1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$resumen")
errores=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$resumen")
fallidas=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$resumen")
omitidas=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$resumen")
rm -f "$salida"
if [ -z "$resumen" ]; then
    echo "0 passed, 1 failed"
    exit 1
fi
echo "$((total - fallidas - omitidas)) passed, $((fallidas + errores)) failed, $omitidas skipped"
exit "$estado"
