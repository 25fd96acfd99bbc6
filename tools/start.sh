#!/bin/bash
# Builds the solution, starts the database (PostgreSQL behind the SQL Server stand-in) and starts the
# Management Console under Mono; in Xvfb when no display is set.
set -eo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
# Windows sign-in (Integrated Security) under Mono: GSSAPI's NTLM mechanism (gss-ntlmssp) takes the
# local user from this file; the SQL Server stand-in accepts the sign-in.
export NTLM_USER_FILE=${NTLM_USER_FILE:-/tmp/dispocalc-ntlm-user}
[ -f "$NTLM_USER_FILE" ] || echo "WORKGROUP:$(id -un):dispocalc" > "$NTLM_USER_FILE"
dotnet build DispoCalc.sln -nologo -v:q -clp:"NoSummary;ErrorsOnly"
bash tools/start-db.sh >&2
cd 008_DispoCalcManagementConsole/src/bin/Debug/net48
if [ -n "$DISPLAY" ]; then exec mono DispoCalcManagementConsole.exe "$@"; fi
exec xvfb-run -a mono DispoCalcManagementConsole.exe "$@"
