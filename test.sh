#!/usr/bin/env bash
# Builds the program and runs its tests: starts MariaDB with the schema and starting rows
# (db/start-db.sh), then the xunit tests under Mono in a virtual display.
set -euo pipefail
cd "$(dirname "$0")"
bash db/start-db.sh
export MONO_IOMAP=all
xvfb-run -a dotnet test tests/Indic.Tests/Indic.Tests.vbproj "$@"
