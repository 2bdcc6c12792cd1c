#!/usr/bin/env bash
# Sets up the database stand-in, builds the till and starts it with its stand-ins.
set -euo pipefail
cd "$(dirname "$0")/.."
. tools/env.sh
dotnet build 003_JKOPTDetal/src/JKOPTDetal.vbproj
cd 003_JKOPTDetal/src/bin/Debug/net48
exec mono JK_OPT_Detal.exe
