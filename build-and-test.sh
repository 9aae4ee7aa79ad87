#!/bin/sh
# Builds every project, then runs each test assembly under Mono on a virtual display.
set -e
cd "$(dirname "$0")"
dotnet build All.slnx -c Release
for t in tests/*/bin/Release/net48/*.Tests.dll; do
  MONO_IOMAP=all xvfb-run -a mono "$(dirname "$t")/xunit.console.exe" "$t"
done
