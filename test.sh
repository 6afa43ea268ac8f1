#!/usr/bin/env bash
# Builds src/, stubs/, example/ and tests/, then runs the tests with NUnit's console runner
# under Mono, inside xvfb-run when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/ZalviBexPos.Tests.vbproj -nologo -v q
dotnet build example/ZalviBexPos.Example.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')
runner="$packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
xvfb=""
[[ -n "${DISPLAY:-}" ]] || xvfb="xvfb-run -a"
status=0
$xvfb mono "$runner" tests/bin/Debug/net48/ZalviBexPos.Tests.dll --result=tests/bin/TestResult.xml || status=$?
grep -o '<test-run [^>]*' tests/bin/TestResult.xml |
  sed -n 's/.* passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p'
exit $status
