#!/usr/bin/env bash
# Builds every project of the solution and runs all tests (kernel and program) under Xvfb.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build UnitStaging.sln -c Release -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')
export MONO_IOMAP=all
# One process per test assembly: after Mono unloads one assembly's domain, discovery in the next
# domain of the same process can fail at random with "Recursive type definition detected".
status=0
for tests in KernelTests AppTests; do
  xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
    "tests/$tests/bin/Release/net48/$tests.dll" -noshadow || status=1
done
exit "$status"
