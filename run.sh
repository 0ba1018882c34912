#!/usr/bin/env bash
# Starts EquipInvMgr on this machine: builds it, starts the SQL Server stand-in on
# stubs/SqlServer/EquipInvMgr.db, then runs the program with Mono (under Xvfb when there is no
# display). The stand-in stops when the program ends.
set -e
cd "$(dirname "$0")"
dotnet build src -nologo -v q
pid=$(stubs/SqlServer/start.sh "$PWD/stubs/SqlServer/EquipInvMgr.db")
trap 'kill $pid' EXIT
cd src/bin/Debug/net48
if [ -z "$DISPLAY" ]; then run="xvfb-run -a"; fi
$run mono EquipInvMgr.exe
