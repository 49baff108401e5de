#!/bin/bash
# Runs the test suite under Mono (in a virtual X display, since the program is Windows Forms)
# against the database stand-in that stubs/SqlServer/start.sh has started.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build tests/QuadeTo.Tests.vbproj -nologo -v q || exit 1
PKGS=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
RUNNER="$PKGS/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
xvfb-run -a mono "$RUNNER" tests/bin/Debug/net48/QuadeTo.Tests.dll -parallel none -noshadow -xml /tmp/quadeto-tests.xml "$@"
rc=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse('/tmp/quadeto-tests.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
exit $rc
