#!/bin/bash
# Builds every part and runs the program's tests under Mono (forms need a display: Xvfb).
set -e
cd "$(dirname "$0")"
dotnet build ObnoLio.slnx -nologo -v q
export MONO_IOMAP=all
PKGS=$(dotnet nuget locals global-packages -l | sed -E 's/^global-packages: *//')
RUNNER="$PKGS/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe"
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" 004_ObnoLio/tests/bin/Debug/net48/ObnoLio.Tests.dll "$@"
