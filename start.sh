#!/usr/bin/env bash
# Builds the program and starts it in its output folder, under xvfb-run where there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build -nologo -v q 002_ValviMex/src/ValviMex.csproj
command -v xdg-open >/dev/null || export PATH="$PWD/stubs:$PATH"
# Mono 6.8's JIT aborts on some of Moon.vb's Single conversions unless intrinsics are off.
export MONO_ENV_OPTIONS=-O=-intrins
cd 002_ValviMex/src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then exec mono ValviMex.exe; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono ValviMex.exe; fi
