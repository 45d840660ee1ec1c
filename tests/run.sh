#!/usr/bin/env bash
# Builds the program and the tests, runs every test under Mono and Xvfb, prints "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -c Release -nologo -v q || exit 1
cd tests/bin/Release/net48
export MONO_IOMAP=all
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
# a native crash in Mono hangs its crash reporter: end the run instead
timeout 1200 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" Tests.dll -noshadow -parallel none | tee /tmp/xunit-out.txt
summary=$(grep -E "Total: [0-9]+" /tmp/xunit-out.txt | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
failed=$(( $(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary") + $(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary") ))
echo "$(( ${total:-0} - failed )) passed, $failed failed"
[ -n "$summary" ] && [ "$failed" -eq 0 ]
