#!/usr/bin/env bash
# Builds the program and its tests, then runs them under Mono (needs an X display with a window manager).
# Each test class runs in a Mono process of its own: a window the Excel stand-in shows from a lookup
# leaves Mono's active-window tracking off for the rest of that process.
set -u
cd "$(dirname "$0")"
dotnet build -nologo -v q WindowsApplication1.Tests.vbproj || exit 1
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
runner=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
passed=0 failed=0
for class in $(grep -ho "^Public Class [A-Za-z]*Tests" *.vb | awk '{print $3}' | sort); do
  mono "$runner" bin/Debug/net48/WindowsApplication1.Tests.dll --inprocess --noresult --where "class == WindowsApplication1.Tests.$class" "$@" | tee /tmp/nunit-$class.log | grep -E "^(  Test Count|[0-9]+\) )"
  read -r p f < <(sed -n 's/.*Passed: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2/p' /tmp/nunit-$class.log | head -1)
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-1}))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
