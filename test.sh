#!/usr/bin/env bash
# Builds every project of the solution and runs all tests (kernel and program) under Xvfb.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build UnitStaging.sln -c Release -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')
export MONO_IOMAP=all
xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
  tests/KernelTests/bin/Release/net48/KernelTests.dll \
  tests/AppTests/bin/Release/net48/AppTests.dll -noshadow
