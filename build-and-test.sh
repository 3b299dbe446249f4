#!/bin/bash
# Builds every project of Demos.slnx, then runs each test assembly (out/*.Tests/*.Tests.dll) with
# xunit's console runner under mono and Xvfb, one runner process each. -noappdomain: unloading a
# test domain can abort Mono's timer thread and hang the runner.
set -e
cd "$(dirname "$0")"
dotnet build Demos.slnx -nologo -v:q
export MONO_IOMAP=all
status=0
for tests in out/*.Tests/*.Tests.dll; do
  xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe "$tests" -noappdomain || status=1
done
exit $status
