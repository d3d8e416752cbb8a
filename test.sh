#!/bin/bash
# Builds everything (the 001 control library, Super, the stand-ins and the tests) and runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Super.sln -c Debug -nologo -v q
source scripts/services.sh
cd Super.Tests/bin/Debug/net48
# Mono's libgdiplus can, rarely, abort freeing a font (a double free in fontconfig) and then hang in
# its crash reporter; such a run is ended and run once more. Failing tests are not run again. A run
# that a test's End cut short (no summary, exit 0) fails.
run() { timeout -k 10 1200 mono nunit3-console.exe Super.Tests.dll --noresult --inprocess "$@" | tee ../run.log && grep -q "^Test Run Summary" ../run.log; }
rc=0; run "$@" || rc=$?
if [ "$rc" -ge 124 ]; then echo "The test run crashed (exit $rc); running it again."; rc=0; run "$@" || rc=$?; fi
exit "$rc"
