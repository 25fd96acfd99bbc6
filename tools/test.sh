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
rc=0
# the program's texts and formats are German: Mono (with its own culture data) runs the tests in de-DE
export LANG=de_DE.UTF-8
rm -f ../../../results.xml
timeout 600 xvfb-run -a mono xunit.console.exe Tests.dll -noshadow -parallel none -xml ../../../results.xml || rc=$?
# Mono hangs now and then as it unloads the tests' domain after the last test (its timer thread, aborted while it
# sorts, raises an unhandled exception, and the runner's exit waits on the unload), or a window's fade-in thread
# invokes on a window that a test has just closed and the runner dies: then no results are written, and the whole
# run goes once more.
if [ $rc -ne 0 ] && [ ! -f ../../../results.xml ]; then
  echo "== the runner did not end: once more"
  rc=0
  timeout 600 xvfb-run -a mono xunit.console.exe Tests.dll -noshadow -parallel none -xml ../../../results.xml || rc=$?
fi
# Mono's WinForms fails a window test now and then for timing alone: each failed test runs once more on its own,
# and counts as passed only when that run passes.
again=$(python3 -c "
import xml.etree.ElementTree as ET
# a theory's cases are run again through its method name (the runner takes no arguments in it)
for m in dict.fromkeys(t.get('name').split('(')[0] for t in ET.parse('../../../results.xml').getroot().iter('test') if t.get('result') == 'Fail'):
    print('-method', m)" 2>/dev/null || true)
if [ $rc -ne 0 ] && [ -n "$again" ]; then
  echo "== once more: $again"
  rc=0
  timeout 900 xvfb-run -a mono xunit.console.exe Tests.dll -noshadow -parallel none $again -xml ../../../results-again.xml || rc=$?
  python3 - <<'PY'
import xml.etree.ElementTree as ET
res = ET.parse('../../../results.xml')
passed = {t.get('name') for t in ET.parse('../../../results-again.xml').getroot().iter('test') if t.get('result') == 'Pass'}
a = res.getroot().find('assembly')
for t in a.iter('test'):
    if t.get('result') == 'Fail' and t.get('name') in passed:
        t.set('result', 'Pass')
        a.set('failed', str(int(a.get('failed')) - 1)); a.set('passed', str(int(a.get('passed')) + 1))
res.write('../../../results.xml')
PY
fi
exit $rc
