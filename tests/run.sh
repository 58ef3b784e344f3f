#!/usr/bin/env bash
# Builds the tests, starts the site (building it and creating the database anew) and runs every test under Mono.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q
bash scripts/start.sh
trap 'bash scripts/start.sh stop' EXIT
runner=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
output=$(mktemp)
rc=0
mono "$runner" tests/bin/Tests.dll --noresult --labels=Off | tee "$output" || rc=$?
sed -n 's/.*Test Count: [0-9]*, Passed: \([0-9]*\), Failed: \([0-9]*\).*/\1 passed, \2 failed/p' "$output"
exit $rc
