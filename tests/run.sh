#!/bin/bash
# Runs the test suite under Mono against the database stand-in that stubs/SqlServer/start.sh has
# started. It runs without an X display, so a message box that a failing call would show throws
# instead of waiting for a click, and the test fails rather than hangs. Mono runs with the config of
# stubs/MonoConfig/setup.sh, so that the card terminal tests can open the stand-ins' pseudo-terminals.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
[ -d /tmp/quadeto-monocfg/mono ] && export MONO_CFG_DIR=/tmp/quadeto-monocfg
dotnet build tests/QuadeTo.Tests.vbproj -nologo -v q || exit 1
PKGS=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
RUNNER="$PKGS/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
env -u DISPLAY timeout 1200 mono "$RUNNER" tests/bin/Debug/net48/QuadeTo.Tests.dll -parallel none -noshadow -xml /tmp/quadeto-tests.xml "$@"
rc=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse('/tmp/quadeto-tests.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
exit $rc
