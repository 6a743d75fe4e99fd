#!/usr/bin/env bash
# Builds everything and runs the tests: bash build.sh
# Needs the .NET SDK, Mono, Xvfb and a C compiler (.ci/run installs them on a new machine).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build stubs/SqlServer/SqlServerStandIn.csproj -c Release -v:q -clp:NoSummary
dotnet build TelneDex/tests/TelneDex.Tests.vbproj -v:q -clp:NoSummary
dotnet build stubs/AutoUpdate/AutoUpdate.csproj -v:q -clp:NoSummary -o TelneDex/src/bin/Debug/net48
out=TelneDex/tests/bin/Debug/net48
bash stubs/pp_optimize/build.sh "$out"

# Each test class runs in a program of its own (as a start of the program would), against a SQL Server
# stand-in of its own with a new database, so no class sees what another left behind.
# No app domain: unloading one at the end of a class once hung the run under Mono.
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
tmp=$(mktemp -d)
passed=0; failed=0
for cls in $(grep -ho '^Public Class \w*' TelneDex/tests/*.vb | awk '{print $3}'); do
  pid=$(bash stubs/SqlServer/start.sh "$tmp/$cls.db" 14331)
  export TELNEDEX_TEST_CONNECTION="Data Source=127.0.0.1,14331;Initial Catalog=TelneDex;User ID=sa;Password=TelneDex;"
  xvfb-run -a mono "$runner" "$out/TelneDex.Tests.dll" -parallel none -noshadow -appdomains denied -class "TelneDex.Tests.$cls" -xml "$tmp/$cls.xml" || true
  kill "$pid" 2>/dev/null || true; wait "$pid" 2>/dev/null || true
  if [ -f "$tmp/$cls.xml" ]; then
    p=$(grep -o 'passed="[0-9]*"' "$tmp/$cls.xml" | head -1 | tr -dc 0-9); f=$(grep -o 'failed="[0-9]*"' "$tmp/$cls.xml" | head -1 | tr -dc 0-9)
  else
    p=0; f=1; echo "$cls: the test run ended without a result"
  fi
  passed=$((passed + p)); failed=$((failed + f))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
