#!/usr/bin/env bash
# The README's test command: builds the solution, then runs the tests under Mono (and Xvfb, for the
# forms) with xunit's console runner, and ends with a line "N passed, N failed".
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build vellaLix.sln -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
mkdir -p TestResults
export MONO_IOMAP=all
# The tests keep the machine-wide registry (HKEY_LOCAL_MACHINE) in a folder of their own.
export MONO_REGISTRY_PATH=$(mktemp -d)
set +e
xvfb-run -a -n $((100 + RANDOM % 800)) mono "$runner" bin/vellaLix.Tests.dll -noshadow -xml TestResults/results.xml "$@" 2>&1 | tee TestResults/output.txt
code=${PIPESTATUS[0]}
set -e
summary=$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' TestResults/output.txt | tail -n 1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$summary")
echo "$((total - failed - errors - skipped)) passed, $((failed + errors)) failed"
exit $code
