#!/usr/bin/env bash
# The README's test command: builds everything, runs the tests with Mono under Xvfb,
# and ends with the line "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
dotnet build Calvenex.sln -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }
out=tests/Calvenex.Tests/bin/Debug
# the runner sits next to the program, so that Application.StartupPath is the program's folder
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.* "$out/"
# one application domain (Mono can crash unloading a second one): the runner takes the tests' config
cp "$out/Calvenex.Tests.dll.config" "$out/xunit.console.exe.config"
log=$(mktemp)
(cd "$out" && LANG=ko_KR.UTF-8 MONO_IOMAP=all xvfb-run -a mono xunit.console.exe Calvenex.Tests.dll -noshadow -noappdomain -parallel none "$@") 2>&1 | tee "$log"
total=$(grep -o 'Total: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
failed=$(grep -o 'Failed: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
errors=$(grep -o 'Errors: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
if [ -z "$total" ]; then echo "0 passed, 1 failed"; exit 1; fi
skipped=$(grep -o 'Skipped: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
rm -f "$log"
failed=$(( ${failed:-0} + ${errors:-0} ))
passed=$(( total - failed - ${skipped:-0} ))
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$total" -gt 0 ]
