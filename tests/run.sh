#!/usr/bin/env bash
# Builds the program and its tests, then runs them under Mono (needs an X display with a window manager).
# Each test runs in a Mono process of its own: a window the Excel stand-in shows from a lookup
# leaves Mono's active-window tracking off for the rest of that process.
# A test that hangs is stopped after 300 s and counts as failed.
set -u
cd "$(dirname "$0")"
dotnet build -nologo -v q WindowsApplication1.Tests.vbproj || exit 1
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
runner=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
passed=0 failed=0
for test in $(grep -h -A1 "^    <Test" *.vb | grep -o "Public Sub [A-Za-z0-9_]*" | awk '{print $3}' | sort -u); do
  timeout 300 mono "$runner" bin/Debug/net48/WindowsApplication1.Tests.dll --inprocess --noresult --where "method == $test" "$@" > /tmp/nunit-$test.log 2>&1
  grep -A3 -E "^[0-9]+\) " /tmp/nunit-$test.log
  read -r p f < <(sed -n 's/.*Passed: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2/p' /tmp/nunit-$test.log | head -1)
  echo "$test: ${p:-0} passed, ${f:-1} failed"
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-1}))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
