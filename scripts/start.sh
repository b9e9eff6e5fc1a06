#!/usr/bin/env bash
# Installs what is missing, makes the databases, builds and starts the program on Mono; arguments go to the program.
set -e
cd "$(dirname "$0")/.."
. scripts/env.sh
dotnet build src/SytaVan.vbproj -nologo -v q -clp:NoSummary
exec mono src/bin/Debug/net48/SytaVan.exe "$@"
