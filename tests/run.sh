#!/bin/bash
# Builds the program, its data files and the tests, then runs the tests under Xvfb and Mono.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/dcyy.tests.vbproj -nologo -v q
mono tools/mkdata/bin/Debug/net48/mkdata.exe tools/tables src/data
rm -f /tmp/dcyy-tests.xml
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
set +e
ALSA_CONFIG_PATH="$PWD/stubs/asound.conf" MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x800x24" mono "$runner" tests/bin/Debug/net48/dcyy.tests.dll -noshadow -noappdomain -parallel none -xml /tmp/dcyy-tests.xml
python3 - <<'PY'
import sys
import xml.etree.ElementTree as ET
try:
    a = ET.parse('/tmp/dcyy-tests.xml').getroot().find('assembly')
    failed = int(a.get('failed')) + int(a.get('errors', 0))
    print('%s passed, %s failed' % (a.get('passed'), failed))
    sys.exit(1 if failed or a.get('passed') == '0' else 0)
except (OSError, ET.ParseError, AttributeError):
    print('0 passed, 1 failed')
    sys.exit(1)
PY
