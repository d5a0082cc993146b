#!/usr/bin/env bash
# Builds the program and its tests, starts MariaDB (db/start.sh) and runs the tests under an Xvfb display.
set -euo pipefail
cd "$(dirname "$0")"
./db/start.sh
dotnet build -c Release -nologo -v:q tests/ComputerQuestionBank.Tests.vbproj
cd tests/bin/Release/net48
xvfb-run -a -s "-screen 0 1280x1024x24" timeout 900 mono --debug ComputerQuestionBank.Tests.exe "$@"
