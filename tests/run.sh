#!/usr/bin/env bash
# Builds the program and its tests, makes sure the local PostgreSQL answers, and runs the tests
# under Mono and Xvfb with xunit's console runner. Arguments go to the runner (-class, -method).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/App.Tests -nologo -v q
bash db/start.sh
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/App.Tests/bin/Debug/net48/App.Tests.dll "$@"
