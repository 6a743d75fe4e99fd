#!/bin/sh
# Builds the stand-in for pp_optimize.dll into the given folder (the program's output folder)
# as libpp_optimize.so, the name Mono loads for "pp_optimize.dll".
# Usage: build.sh OUTPUT_FOLDER
set -e
out="${1:?usage: build.sh OUTPUT_FOLDER}"
here="$(cd "$(dirname "$0")" && pwd)"
mkdir -p "$out"
${CC:-cc} -shared -fPIC -O2 -Wall -o "$out/libpp_optimize.so" "$here/pp_optimize.c"
