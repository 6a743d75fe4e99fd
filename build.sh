#!/usr/bin/env bash
# Builds everything and runs the tests: bash build.sh
# Needs the .NET SDK, Mono, Xvfb and a C compiler (.ci/run installs them on a new machine).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build stubs/SqlServer/SqlServerStandIn.csproj -c Release -v:q -clp:NoSummary
dotnet build 002_TelneDex/tests/TelneDex.Tests.vbproj -v:q -clp:NoSummary
out=002_TelneDex/tests/bin/Debug/net48
bash stubs/pp_optimize/build.sh "$out"

# The tests get a SQL Server stand-in of their own, on its own port, with a new database.
db=$(mktemp -d)/TelneDex.db
pid=$(bash stubs/SqlServer/start.sh "$db" 14331)
trap 'kill $pid 2>/dev/null || true' EXIT
export TELNEDEX_TEST_CONNECTION="Data Source=127.0.0.1,14331;Initial Catalog=TelneDex;User ID=sa;Password=TelneDex;"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
xvfb-run -a mono "$runner" "$out/TelneDex.Tests.dll" -parallel none -noshadow
