#!/usr/bin/env bash
# Starts the program: bash start.sh   (run bash build.sh once first)
# Starts the SQL Server stand-in on 127.0.0.1:14330 with the database in data/ (made on the first
# start), then the program, under xvfb-run when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
mkdir -p data
if ! (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null; then bash stubs/SqlServer/start.sh "$PWD/data/TelneDex.db" 14330; fi
exe=TelneDex/src/bin/Debug/net48/TelneDex.exe
if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a -s "-screen 0 1280x1024x24" mono "$exe"; fi
