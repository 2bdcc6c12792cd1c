#!/usr/bin/env bash
# Builds the whole solution and runs every test (one test project at a time: they share the
# database and the settings).
set -euo pipefail
cd "$(dirname "$0")/.."
. tools/env.sh
dotnet test JKOPTDetal.sln -m:1 "$@"
