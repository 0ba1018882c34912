#!/usr/bin/env bash
# Runs the tests: starts the SQL Server stand-in on a fresh data file, runs dotnet test under
# Xvfb when there is no display, stops the stand-in and exits with the tests' status.
cd "$(dirname "$0")/.."
data=$(mktemp -d)
pid=$(stubs/SqlServer/start.sh "$data/test.db") || exit 1
if [ -z "$DISPLAY" ]; then run="xvfb-run -a"; fi
$run dotnet test tests/EquipInvMgr.Tests --blame-hang-timeout 120s
status=$?
kill $pid
rm -rf "$data"
exit $status
