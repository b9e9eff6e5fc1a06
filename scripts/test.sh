#!/usr/bin/env bash
# Installs what is missing (Debian packages), starts Xvfb when there is no display, builds and runs the tests.
set -e
cd "$(dirname "$0")/.."
. scripts/env.sh
dotnet test tests/SytaVan.Tests.vbproj "$@"
