#!/bin/bash
# Builds every project of Demos.slnx, then runs every test assembly (out/*.Tests/*.Tests.dll)
# with xunit's console runner under mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build Demos.slnx -nologo -v:q
export MONO_IOMAP=all
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe out/*.Tests/*.Tests.dll
