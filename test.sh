#!/usr/bin/env bash
# Builds every project and runs every test; prints "N passed, N failed" at the end.
set -euo pipefail
cd "$(dirname "$0")"
# Mono 6.8's JIT aborts on some of Moon.vb's Single conversions unless intrinsics are off.
export MONO_ENV_OPTIONS=-O=-intrins
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
xunit="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"

tests=(001_EvroRio/EvroRioTests/EvroRioTests.vbproj 002_ValviMex/AppTests/AppTests.vbproj)
dotnet build -nologo -v q 001_EvroRio/Example/Example.vbproj
dotnet build -nologo -v q 002_ValviMex/src/ValviMex.csproj
dlls=()
for project in "${tests[@]}"; do
  dotnet build -nologo -v q "$project"
  dlls+=("$(dirname "$project")/bin/Debug/net48/$(basename "$project" .vbproj).dll")
done

status=0
mono "$xunit" "${dlls[@]}" -noshadow | tee /tmp/valrilin-tests.log || status=$?
grep -oE "Total: +[0-9]+, Errors: [0-9]+, Failed: [0-9]+" /tmp/valrilin-tests.log | tr -dc '0-9 \n' |
  awk '{ t += $1; e += $2; f += $3 } END { print "tests: " (t - e - f) " passed, " (e + f) " failed" }'
exit $status
