#!/bin/bash
# Starts Super (building it first when needed) with PostgreSQL on loopback and, without a display,
# under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
[ -f 002_Super/src/bin/Debug/net48/Super.exe ] || dotnet build 002_Super/src/Super.vbproj -nologo -v q
source scripts/services.sh
cd 002_Super/src/bin/Debug/net48
mono Super.exe "$@"
