#!/usr/bin/env bash
# Builds the program and its tests, starts the database and the printer stand-ins, and runs the tests
# under Mono inside Xvfb (Windows Forms wants one thread: -parallel none).
set -euo pipefail
cd "$(dirname "$0")/.."
bash stubs/start-database.sh
bash stubs/start-printer.sh
dotnet build tests/BriraTo.Tests.vbproj -c Release -nologo -v q
out="${BRIRATO_BUILD:+$BRIRATO_BUILD/bin/BriraTo.Tests/}"
out="${out:-tests/bin/}Release/net48"
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
MONO_IOMAP=all timeout 2400 xvfb-run -a mono "$runner" "$out/BriraTo.Tests.dll" -parallel none -noshadow "$@"
