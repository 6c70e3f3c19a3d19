#!/usr/bin/env bash
# Builds the program and its tests, and runs the tests under Xvfb: ./test.sh [nunit3-console options]
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/tests/AsCpuTempGraphe.Tests/AsCpuTempGraphe.Tests.vbproj"
console="${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.22.0/tools/nunit3-console.exe"
cd "$here/tests/AsCpuTempGraphe.Tests/bin/Debug/net48"
status=0
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1920x1080x24" mono "$console" AsCpuTempGraphe.Tests.dll --inprocess "$@" || status=$?
# The plain closing line, from NUnit's result file.
sed -n '1,3s/.*<test-run [^>]* passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p' TestResult.xml
exit $status
