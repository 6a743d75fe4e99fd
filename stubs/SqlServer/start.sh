#!/bin/bash
# Starts the SQL Server stand-in (built by: dotnet build -c Release stubs/SqlServer/SqlServerStandIn.csproj)
# in the background and waits until its port answers.
# Usage: stubs/SqlServer/start.sh DATABASE_FILE [PORT]   (default port 14330)
# A database file that does not exist yet is created from TelneDex/src/Database/TelneDex.sql.
# The server's output goes to DATABASE_FILE.log; its process id is printed.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
db="${1:?usage: start.sh DATABASE_FILE [PORT]}"
port="${2:-14330}"
exe="$here/bin/Release/net48/SqlServerStandIn.exe"
schema="$here/../../TelneDex/src/Database/TelneDex.sql"
[ -f "$exe" ] || { echo "not built: $exe" >&2; exit 1; }
mkdir -p "$(dirname "$db")"
nohup mono "$exe" "$db" "$port" "$schema" >"$db.log" 2>&1 &
pid=$!
for i in $(seq 1 100); do
  if grep -q "listening on" "$db.log" && (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then echo "$pid"; exit 0; fi
  if ! kill -0 "$pid" 2>/dev/null; then echo "SQL Server stand-in exited:" >&2; cat "$db.log" >&2; exit 1; fi
  sleep 0.2
done
echo "SQL Server stand-in did not answer on port $port" >&2; exit 1
