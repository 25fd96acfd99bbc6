#!/bin/bash
# Installs what a fresh machine lacks (tools/setup.sh), builds the solution, starts the database (PostgreSQL behind
# the SQL Server stand-in) and the mail server, and runs the example of a program that uses the libraries
# (example/LibraryCaller) under Mono against the content database; in Xvfb when no display is set.
set -eo pipefail
cd "$(dirname "$0")/.."
source tools/setup.sh
dotnet build DispoCalc.sln -nologo -v:q -clp:"NoSummary;ErrorsOnly"
eval "$(bash tools/start-db.sh --env)"
eval "$(bash tools/start-mail.sh --env)"
# the libraries' texts and formats are German: Mono (with its own culture data) runs the example in de-DE
export LANG=de_DE.UTF-8
CS="Data Source=$DISPOCALC_SQLSERVER;Initial Catalog=${DISPOCALC_DATABASE}_content;User Id=sa;Password=sa"
cd example/bin/Debug/net48
if [ -n "$DISPLAY" ]; then exec mono LibraryCaller.exe "$CS"; fi
exec xvfb-run -a mono LibraryCaller.exe "$CS"
