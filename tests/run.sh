#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono on a virtual
# display, with a home of their own so that no catalogue or setting of the user's is touched.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build ReportOrganizer.slnx -c Release
cd tests/bin/Release/net48
rc=0
out=$(HOME=$(mktemp -d) MONO_IOMAP=all xvfb-run -a mono xunit.console.exe ReportOrganizer.Tests.dll -parallel none -noappdomain 2>&1) || rc=$?
echo "$out"
echo "$out" | sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' |
    { read -r total errors failed skipped; echo "Tests: $((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"; }
exit $rc
