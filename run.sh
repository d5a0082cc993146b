#!/usr/bin/env bash
# Builds the program, starts MariaDB (db/start.sh) and runs the program under Mono on $DISPLAY.
set -euo pipefail
cd "$(dirname "$0")"
./db/start.sh
dotnet build -c Release -nologo -v:q src/ComputerQuestionBank.vbproj
cd src/bin/Release/net48
exec mono ComputerQuestionBank.exe
