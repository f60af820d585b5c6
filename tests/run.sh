#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono (needs an X display with a window manager).
set -eu
cd "$(dirname "$0")"
dotnet build -nologo -v q WindowsApplication1.Tests.vbproj
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
runner=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
mono "$runner" bin/Debug/net48/WindowsApplication1.Tests.dll --inprocess --noresult "$@"
