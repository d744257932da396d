#!/usr/bin/env bash
# The README's test command: builds everything, runs the tests with Mono under Xvfb (one Mono
# process a test class; extra arguments go to the xunit runner), and ends with "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
dotnet build Calvenex.sln -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }
out=tests/Calvenex.Tests/bin/Debug
# the runner sits next to the program, so that Application.StartupPath is the program's folder
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.* "$out/"
# one application domain (Mono can crash unloading a second one): the runner takes the tests' config
cp "$out/Calvenex.Tests.dll.config" "$out/xunit.console.exe.config"
if [ $# -gt 0 ]; then runs=("$*"); else
  runs=(); for f in tests/Calvenex.Tests/*Tests.vb; do runs+=("-class Calvenex.Tests.$(basename "$f" .vb)"); done
fi
passed=0; failed=0
for run in "${runs[@]}"; do
  for try in 1 2 3; do   # a run that Mono itself ends before the summary (a runtime crash) is tried again
    log=$(mktemp)
    # a larger nursery: with the default, Mono's collector now and then crashes a class's run (seen in CI)
    (cd "$out" && LANG=ko_KR.UTF-8 MONO_IOMAP=all MONO_GC_PARAMS=nursery-size=64m xvfb-run -a mono xunit.console.exe Calvenex.Tests.dll -noshadow -noappdomain -parallel none $run) 2>&1 | tee "$log"
    total=$(grep -o 'Total: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
    f=$(grep -o 'Failed: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
    e=$(grep -o 'Errors: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
    s=$(grep -o 'Skipped: [0-9]*' "$log" | tail -1 | grep -o '[0-9]*')
    rm -f "$log"
    [ -n "$total" ] && break
  done
  if [ -z "$total" ]; then failed=$((failed + 1)); continue; fi
  failed=$((failed + f + e)); passed=$((passed + total - f - e - ${s:-0}))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
