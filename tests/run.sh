#!/usr/bin/env bash
# Builds the program, the stubs and the tests, runs the NUnit tests under mono (on a new Xvfb
# display when none is set), prints "N passed, N failed" and exits non-zero when a test fails.
set -eu
cd "$(dirname "$0")"
dotnet build Tests.vbproj -nologo -v quiet
console="${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
run=(mono "$console" bin/Debug/net48/Tests.dll --workers=0 --inprocess --noresult "$@")
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then run=(xvfb-run -a -s "-screen 0 1280x1024x24" "${run[@]}"); fi
status=0
"${run[@]}" | tee /tmp/nunit-summary.txt || status=$?
summary=$(grep -m1 'Test Count:' /tmp/nunit-summary.txt || true)
passed=$(sed -n 's/.*Passed: \([0-9]*\).*/\1/p' <<<"$summary")
failed=$(sed -n 's/.*Failed: \([0-9]*\).*/\1/p' <<<"$summary")
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$status" -eq 0 ] && [ -n "$summary" ]
