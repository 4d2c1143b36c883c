#!/usr/bin/env bash
# Builds FI.exe, its stand-ins and the tests, then runs the tests with xunit's console runner under
# Mono and Xvfb, and prints "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
dotnet build tests/fi.Tests.vbproj -nologo -clp:ErrorsOnly || exit 1
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
xml=$(mktemp)
MONO_IOMAP=all LANG=en_NZ.UTF-8 timeout 2400 xvfb-run -a -s "-screen 0 1280x1024x24" \
    mono "$runner" tests/bin/Debug/net48/fi.Tests.dll -noappdomain -parallel none -xml "$xml"
rc=$?
[ -s "$xml" ] || echo "the runner wrote no results (exit $rc)"
passed=$(grep -o 'passed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)
failed=$(grep -o 'failed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$rc" = 0 ] && [ "${failed:-1}" = 0 ] && [ "${passed:-0}" != 0 ]
