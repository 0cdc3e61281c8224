#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono on a virtual display, for ten
# minutes at most. The tests run under libfaketime, which reads the clock from a file that the
# tests write to set the hour; its thread-safe build, as Mono's threads read the clock at once.
# Ends with a line "Tests: N passed, N failed, N skipped".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/BinaryLED.Tests -c Release -v q -nologo || exit 1
runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
faketime=$(ls /usr/lib/*/faketime/libfaketimeMT.so.1 | head -n 1)
work=$(mktemp -d)
echo +0 > "$work/clock"
MONO_IOMAP=all FAKETIME_TIMESTAMP_FILE="$work/clock" FAKETIME_NO_CACHE=1 timeout 600 xvfb-run -a \
    env LD_PRELOAD="$faketime" mono "$runner" tests/BinaryLED.Tests/bin/Release/net48/BinaryLED.Tests.dll \
    -parallel none -xml "$work/result.xml"
status=$?
python3 -c 'import sys, xml.etree.ElementTree as E
a = E.parse(sys.argv[1]).getroot().find("assembly")
print("Tests: %s passed, %s failed, %s skipped" % (a.get("passed"), a.get("failed"), a.get("skipped")))
sys.exit(a.get("failed") != "0" or a.get("passed") in (None, "0"))' "$work/result.xml" || status=1
rm -rf "$work"
exit $status
