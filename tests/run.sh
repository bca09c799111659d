#!/bin/bash
# Builds the program and its tests, runs every test under Mono (with Xvfb where there is no display)
# and ends with a line 'N passed, N failed'. The tests run in the runner's own process: under Mono a
# separate agent process now and then dies as it closes, taking its results with it.
set -e
cd "$(dirname "$0")"
dotnet build -nologo -v q Calvedor.Tests.vbproj
export MONO_IOMAP=all
runner=(mono "$HOME/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" bin/Debug/net48/Calvedor.Tests.dll --noheader --inprocess --result=bin/TestResult.xml)
if [ -z "$DISPLAY" ]; then runner=(xvfb-run -a "${runner[@]}"); fi
set +e
"${runner[@]}"
code=$?
summary=$(grep -o '<test-run [^>]*' bin/TestResult.xml)
passed=$(sed -E 's/.* passed="([0-9]+)".*/\1/' <<< "$summary")
failed=$(sed -E 's/.* failed="([0-9]+)".*/\1/' <<< "$summary")
echo "$passed passed, $failed failed"
exit $code
