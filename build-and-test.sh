#!/bin/sh
# Builds every project, then runs each test assembly under Mono on a virtual display.
set -e
cd "$(dirname "$0")"
dotnet build All.slnx -c Release
# One virtual display serves every assembly: a display started right after another is stopped can
# lose its socket to the old server as that one exits.
MONO_IOMAP=all xvfb-run -a sh -ec 'for t in tests/*/bin/Release/net48/*.Tests.dll; do
  mono "$(dirname "$t")/xunit.console.exe" "$t"
done'
