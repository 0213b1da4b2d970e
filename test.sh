#!/usr/bin/env bash
# Builds the whole suite and runs every test project; the last line is "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
make -s -C stubs/native || { echo "0 passed, 1 failed"; exit 1; }
dotnet build TaxSuite.sln -c Release -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
passed=0; failed=0
# xunit's console runner, from the package folder the build restored it into (NUGET_PACKAGES or ~/.nuget/packages).
runner="$(dotnet nuget locals global-packages -l | sed -n 's/^global-packages: //p')xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
[ -f "$runner" ] || { echo "no xunit console runner at $runner"; echo "0 passed, 1 failed"; exit 1; }
# net48 test assemblies run under Mono (with a display for the WinForms parts).
for dll in Valvolio/tests/bin/Release/net48/Valvolio.Tests.dll TaxSystem/tests/bin/Release/net48/TaxSystem.Tests.dll; do
  for try in 1 2 3; do
    # The search for a free display starts away from :99, where every other xvfb-run -a starts; a display another
    # run took at the same moment fails to open, and the run goes again on another one.
    out=$(xvfb-run -a -n $((100 + ($$ + 7 * try) % 800)) -s "-screen 0 1280x1024x24" mono "$runner" "$dll" -noshadow -parallel none 2>&1)
    echo "$out" | grep -q "Could not open display" || break
  done
  echo "$out"
  line=$(echo "$out" | grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" | tail -1)
  if [ -z "$line" ]; then failed=$((failed+1)); continue; fi
  t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); s=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed+t-f-s)); failed=$((failed+f+e))
done
# net10.0 test projects run with dotnet test.
for proj in d/tests/d.Tests.csproj; do
  [ -f "$proj" ] || continue
  out=$(dotnet test "$proj" -c Release --no-build -nologo 2>&1); echo "$out"
  line=$(echo "$out" | grep -E "Failed: +[0-9]+, Passed: +[0-9]+" | tail -1)
  if [ -z "$line" ]; then failed=$((failed+1)); continue; fi
  passed=$((passed+$(echo "$line" | sed -E 's/.*Passed: +([0-9]+).*/\1/')))
  failed=$((failed+$(echo "$line" | sed -E 's/.*Failed: +([0-9]+).*/\1/')))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
