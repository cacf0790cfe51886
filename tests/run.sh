#!/usr/bin/env bash
# Builds every project and runs the tests under Mono and Xvfb (MariaDB must be up with the schema loaded).
set -eu
cd "$(dirname "$0")/.."
dotnet build norneVik.sln -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/tests.dll -parallel none "$@"
