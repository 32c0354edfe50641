#!/usr/bin/env bash
# Builds everything and runs every test project under Mono; the last line is "N passed, N failed".
set -e
cd "$(dirname "$0")"
./setup.sh
dotnet build Backend.slnx -v q -nologo
export DISPLAY=:99 MONO_IOMAP=all
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner=$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
dlls=$(ls bin/*.Tests/*.Tests.dll)
set +e
mono "$runner" $dlls -nologo -parallel none | tee .data/test.log
set -e
total=$(grep -Eo 'Total: +[0-9]+' .data/test.log | awk '{s+=$2} END {print s+0}')
failed=$(grep -Eo '(Failed|Errors): +[0-9]+' .data/test.log | awk '{s+=$2} END {print s+0}')
echo "$((total - failed)) passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$total" -gt 0 ]
