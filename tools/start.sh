#!/bin/bash
# Installs what a fresh machine lacks (tools/setup.sh), builds the solution, starts the database
# (PostgreSQL behind the SQL Server stand-in) and starts the
# Management Console under Mono; in Xvfb when no display is set.
set -eo pipefail
cd "$(dirname "$0")/.."
source tools/setup.sh
dotnet build DispoCalc.sln -nologo -v:q -clp:"NoSummary;ErrorsOnly"
bash tools/start-db.sh >&2
# the program's texts and formats are German: Mono (with its own culture data) runs it in de-DE
export LANG=de_DE.UTF-8
cd 008_DispoCalcManagementConsole/src/bin/Debug/net48
if [ -n "$DISPLAY" ]; then exec mono DispoCalcManagementConsole.exe "$@"; fi
exec xvfb-run -a mono DispoCalcManagementConsole.exe "$@"
