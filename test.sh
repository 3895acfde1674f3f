#!/usr/bin/env bash
# Builds every project and runs every test; prints "N passed, N failed" at the end.
set -euo pipefail
cd "$(dirname "$0")"
# Mono 6.8's JIT aborts on some of Moon.vb's Single conversions unless intrinsics are off.
export MONO_ENV_OPTIONS=-O=-intrins
# The program's tests save settings: they go to a fresh folder, not the user's.
scratch=$(mktemp -d)
trap 'rm -rf "$scratch"' EXIT
export XDG_DATA_HOME="$scratch/data" XDG_CONFIG_HOME="$scratch/config"
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
xunit="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"

tests=(001_EvroRio/EvroRioTests/EvroRioTests.vbproj 002_ValviMex/AppTests/AppTests.vbproj 002_ValviMex/ValviMexTests/ValviMexTests.csproj)
dotnet build -nologo -v q 001_EvroRio/Example/Example.vbproj
dlls=()
for project in "${tests[@]}"; do
  dotnet build -nologo -v q "$project"
  name=$(basename "$project"); name=${name%.*}
  dlls+=("$(dirname "$project")/bin/Debug/net48/$name.dll")
done

# The program's tests open its window: under Xvfb where there is no display.
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a -s "-screen 0 1280x1024x24")
status=0
"${display[@]}" mono "$xunit" "${dlls[@]}" -noshadow | tee "$scratch/tests.log" || status=$?
grep -oE "Total: +[0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$scratch/tests.log" | tr -dc '0-9 \n' |
  awk '{ t += $1; e += $2; f += $3 } END { print "tests: " (t - e - f) " passed, " (e + f) " failed" }'
exit $status
