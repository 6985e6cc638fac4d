#!/usr/bin/env bash
# Builds the program and its tests, runs them under Mono inside Xvfb, and ends with the line
# "N passed, N failed". Exits non-zero when the build or any test fails.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/dbHelperCreator.Tests -nologo -v q
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
log=$(mktemp)
status=0
timeout 900 xvfb-run -a mono "$runner" tests/dbHelperCreator.Tests/bin/Debug/net48/dbHelperCreator.Tests.dll | tee "$log" || status=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$log" | { read -r total errors failed && echo "$((total - errors - failed)) passed, $((errors + failed)) failed"; } || true
rm -f "$log"
exit $status
