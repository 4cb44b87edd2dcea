#!/usr/bin/env bash
# Builds the solution and runs the NUnit tests under Mono in a virtual X display.
set -eu
cd "$(dirname "$0")/.."
dotnet build SytaVan.sln -nologo -v q
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/SytaVan.Tests.dll --result=tests/bin/TestResult.xml "$@"
