#!/usr/bin/env bash
# The program's start: installs and starts what it needs, builds it, and runs BRIRODOR.exe under
# Mono (on a virtual display when there is none).
set -eu
cd "$(dirname "$0")/.."
bash scripts/install.sh
bash scripts/services.sh
dotnet build BRIRODOR.sln -v q -nologo
export MONO_IOMAP=all
cd bin
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono BRIRODOR.exe "$@"; fi
exec mono BRIRODOR.exe "$@"
