#!/bin/bash
# Installs what a fresh machine lacks (tools/setup.sh), builds every part, the stand-ins and the tests,
# starts the database (PostgreSQL behind the SQL Server
# stand-in) and runs the tests under Mono and Xvfb. Prints the runner's summary.
set -eo pipefail
cd "$(dirname "$0")/.."
source tools/setup.sh
dotnet build DispoCalc.sln -nologo -v:q -clp:"NoSummary;ErrorsOnly"
if [ -f tools/start-db.sh ]; then
  eval "$(bash tools/start-db.sh --env)"
fi
eval "$(bash tools/start-mail.sh --env)"
cd tests/bin/Debug/net48
timeout 1200 xvfb-run -a mono xunit.console.exe Tests.dll -noshadow -parallel none -xml ../../../results.xml
