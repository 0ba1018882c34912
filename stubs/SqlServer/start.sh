#!/usr/bin/env bash
# Builds the SQL Server stand-in, starts it in the background on the SQLite data file $1,
# waits until it listens on 127.0.0.1 and prints its process ID. Its log is bin/sqlserver.log.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here" -nologo -v q -o "$here/bin/out" >&2
dotnet "$here/bin/out/SqlServer.dll" "$1" > "$here/bin/sqlserver.log" 2>&1 &
pid=$!
for _ in $(seq 1 150); do
    if grep -q listening "$here/bin/sqlserver.log"; then echo $pid; exit 0; fi
    kill -0 $pid 2>/dev/null || break
    sleep 0.2
done
cat "$here/bin/sqlserver.log" >&2
exit 1
