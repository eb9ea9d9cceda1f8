#!/usr/bin/env bash
# Starts the database and printer stand-ins, builds the program and runs it under Mono
# (inside Xvfb when there is no display).
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/start-database.sh
bash stubs/start-printer.sh
dotnet build src/BriraTo.vbproj -c Release -nologo -v q
out="${BRIRATO_BUILD:+$BRIRATO_BUILD/bin/BriraTo/}"
cd "${out:-src/bin/}Release/net48"
if [ -n "${DISPLAY:-}" ]; then MONO_IOMAP=all exec mono BriraTo.exe; fi
MONO_IOMAP=all exec xvfb-run -a -s "-screen 0 1280x1024x24" mono BriraTo.exe
