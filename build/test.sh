#!/bin/bash
# Builds, starts the program, runs the tests (xunit under mono) and stops the program.
cd "$(dirname "$0")/.."
# The tests run on their own port and a new database of that name (8095 unless SECURITY_PORT says).
export SECURITY_PORT=${SECURITY_PORT:-8095}
FRESH_DB=1 build/start.sh || exit 1
dotnet build -nologo -v q -clp:ErrorsOnly tests/Tests.csproj || { build/stop.sh; exit 1; }
RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
MONO_IOMAP=all mono "$RUNNER" tests/bin/Debug/Tests.dll -noshadow -parallel none "$@" | tee run/tests.log
rc=${PIPESTATUS[0]}
build/stop.sh
total=$(grep -oP 'Total: \K\d+' run/tests.log | tail -1); failed=$(grep -oP 'Failed: \K\d+' run/tests.log | tail -1); errors=$(grep -oP 'Errors: \K\d+' run/tests.log | tail -1)
echo "$(( ${total:-0} - ${failed:-0} )) passed, $(( ${failed:-0} + ${errors:-0} )) failed"
exit $rc
