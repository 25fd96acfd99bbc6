#!/bin/bash
# Builds every part, the stand-ins and the tests, starts the database (PostgreSQL behind the SQL Server
# stand-in) and runs the tests under Mono and Xvfb. Prints the runner's summary.
set -eo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
# Windows sign-in (Integrated Security) under Mono: GSSAPI's NTLM mechanism (gss-ntlmssp) takes the
# local user from this file; the SQL Server stand-in accepts the sign-in.
export NTLM_USER_FILE=${NTLM_USER_FILE:-/tmp/dispocalc-ntlm-user}
[ -f "$NTLM_USER_FILE" ] || echo "WORKGROUP:$(id -un):dispocalc" > "$NTLM_USER_FILE"
dotnet build DispoCalc.sln -nologo -v:q -clp:"NoSummary;ErrorsOnly"
if [ -f tools/start-db.sh ]; then
  eval "$(bash tools/start-db.sh --env)"
fi
cd tests/bin/Debug/net48
timeout 1200 xvfb-run -a mono xunit.console.exe Tests.dll -noshadow -parallel none -xml ../../../results.xml
