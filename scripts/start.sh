#!/usr/bin/env bash
# Installs what is missing, makes the databases, builds and starts the program on Mono; arguments go to the program.
set -e
cd "$(dirname "$0")/.."
. scripts/env.sh
for p in src/SytaVan.vbproj stubs/BN*/*.vbproj stubs/Busagg/Busagg.vbproj stubs/Buschat/Buschat.vbproj; do
    dotnet build "$p" -nologo -v q -clp:NoSummary -o src/bin/Debug/net48
done
exec mono src/bin/Debug/net48/SytaVan.exe "$@"
