#!/bin/bash
# Builds everything (the 001 control library, Super, the stand-ins and the tests) and runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Super.sln -c Debug -nologo -v q
source scripts/services.sh
cd Super.Tests/bin/Debug/net48
mono nunit3-console.exe Super.Tests.dll --noresult --inprocess "$@"
