#!/usr/bin/env bash
# Installs what a clean Debian machine lacks (Mono, Xvfb, the services the runs and tests use),
# then builds both programs, the stand-ins and the tests.
set -euo pipefail
cd "$(dirname "$0")/.."
paquetes="mono-complete xvfb xauth mariadb-server cups cups-client socat vsftpd db-util"
faltan=""
for p in $paquetes; do
    dpkg -s "$p" >/dev/null 2>&1 || faltan="$faltan $p"
done
if [ -n "$faltan" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $faltan >/dev/null
fi
for proyecto in src/MelmeTec.vbproj src/Instalador/Instalador.vbproj stubs/*/*.vbproj tests/MelmeTec.Tests.vbproj; do
    dotnet build "$proyecto" -nologo -v quiet -clp:ErrorsOnly
done
